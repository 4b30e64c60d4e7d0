' Declares, for the key management request namespace, the EBICS H005 role, authorisation level and
' description codes plus the XML signature choice list. XmlSerializer writes each under its member
' name, except Item, which is written as ##any:. Members keep the order of the matching enums in
' the other EBICS namespaces, so an integer cast across namespaces keeps the meaning; for example,
' Charges and Correspondent are both 2 everywhere.
Imports System.Xml.Serialization

Namespace EBICS_H005_keymgmt_request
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
    ''' <summary>
    ''' These values serialize as the letters E, A, B and T, numbered 0 to 3 in that order.
    ''' </summary>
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
    ''' <summary>
    ''' AnonymousType True maps this enum to an inline schema type with no type name of its own;
    ''' Purpose is 0, Details 1 and Comment 2.
    ''' </summary>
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
