' Declares the EBICS H005 code enumerations for response documents: role, authorisation level,
' description and transaction phase codes, plus the XML signature choice list. The attribute types
' are fully qualified, so the file needs no Imports statement. Each member is written to XML under
' its own name, except Item in ItemsChoiceType2, which is written as ##any:.
Namespace Ebics_H005_ebicsResponse
'''<summary>
'''eBICS AccountHolderRoleType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")> _
Public Enum AccountHolderRoleType
    Originator
    Recipient
    Presenter
    Other
End Enum

'''<summary>
'''eBICS AccountNumberRoleType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")> _
Public Enum AccountNumberRoleType
    Originator
    Recipient
    Charges
    Other
End Enum


'''<summary>
'''eBICS AuthorisationLevelType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")> _
Public Enum AuthorisationLevelType
    E
    A
    B
    T
End Enum

'''<summary>
'''eBICS BankCodeRoleType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")> _
Public Enum BankCodeRoleType
    Originator
    Recipient
    Correspondent
    Other
End Enum

'''<summary>
'''eBICS HVTOrderInfoTypeDescriptionType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:org:ebics:H005")> _
Public Enum HVTOrderInfoTypeDescriptionType
    ''' <summary>
    ''' AnonymousType True maps this enum to an inline schema type rather than a named one; Purpose
    ''' is 0, Details 1 and Comment 2.
    ''' </summary>
    Purpose
    Details
    Comment
End Enum

'''<summary>
'''w3c ItemsChoiceType2
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Enum ItemsChoiceType2
    <System.Xml.Serialization.XmlEnumAttribute("##any:")> _
    Item
    KeyName
    KeyValue
    MgmtData
    PGPData
    RetrievalMethod
    SPKIData
    X509Data
End Enum


'''<summary>
'''eBICS TransactionPhaseType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")> _
Public Enum TransactionPhaseType
    ''' <summary>
    ''' Initialisation, Transfer and Receipt are 0, 1 and 2, so an unset field of this type holds
    ''' Initialisation.
    ''' </summary>
    Initialisation
    Transfer
    Receipt
End Enum

End Namespace
