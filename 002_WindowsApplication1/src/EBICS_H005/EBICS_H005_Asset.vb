' Declares the enumerations XmlSerializer uses for coded values of the EBICS H005 schema and of
' the XML signature namespace. Only Item in ItemsChoiceType2 has an XmlEnum attribute, so every
' other value is written in XML exactly as its member name, and renaming a member changes the
' document text.
Imports System.Xml.Serialization

Namespace EBICS_H005
'''<summary>
'''eBICS AccountHolderRoleType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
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
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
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
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")> _
Public Enum AuthorisationLevelType
    ''' <summary>
    ''' The single-letter values are written as the letters themselves and are numbered in
    ''' declaration order, E at 0 through T at 3, so reordering them changes the numbers but not the
    ''' XML.
    ''' </summary>
    E
    A
    B
    T
End Enum

'''<summary>
'''eBICS BankCodeRoleType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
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
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:org:ebics:H005")> _
Public Enum HVTOrderInfoTypeDescriptionType
    Purpose
    Details
    Comment
End Enum

'''<summary>
'''w3c ItemsChoiceType2
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Enum ItemsChoiceType2
    ''' <summary>
    ''' Item is written as the text ##any: rather than its name, and IncludeInSchema False keeps
    ''' this enum out of any exported schema.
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
