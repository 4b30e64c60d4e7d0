' Gives the key management response namespace its own copies of the EBICS H005 code enumerations
' and of the XML signature choice list, so it needs no other namespace's types for these values.
' XmlSerializer writes each member as its name, except Item, which becomes ##any:.
Imports System.Xml.Serialization

Namespace EBICS_H005_keymgmt_response
'''<summary>
'''eBICS AccountHolderRoleType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005"), _
 System.SerializableAttribute()> _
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
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005"), _
 System.SerializableAttribute()> _
Public Enum AccountNumberRoleType
    ''' <summary>
    ''' Charges sits at 2, where the holder and bank code roles have Presenter and Correspondent;
    ''' Other is 3 in all three role enums.
    ''' </summary>
    Originator
    Recipient
    Charges
    Other
End Enum

'''<summary>
'''eBICS AuthorisationLevelType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005"), _
 System.SerializableAttribute()> _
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
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005"), _
 System.SerializableAttribute()> _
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:org:ebics:H005"), _
 System.SerializableAttribute()> _
Public Enum HVTOrderInfoTypeDescriptionType
    Purpose
    Details
    Comment
End Enum

'''<summary>
'''w3c ItemsChoiceType2
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
 System.SerializableAttribute()> _
Public Enum ItemsChoiceType2
    ''' <summary>
    ''' IncludeInSchema False keeps this enum out of exported schemas, and Item, at 0, is what an
    ''' unset field holds.
    ''' </summary>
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
End Namespace
