' Declares the coded values XmlSerializer needs for EBICS H005 request documents: role, level and
' description codes, choice lists for signature and EBICS elements, and the transaction phase. The
' members repeat those of the other EBICS namespaces in the same order, so a value moves between
' namespaces by integer cast; for example, Recipient is 1 in each AccountHolderRoleType. Members
' without an XmlEnum attribute are written as their names.
Imports System.Xml.Serialization

Namespace EBICS_H005_ebicsRequest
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
'''eBICS ItemsChoiceType3
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=False, Namespace:="urn:org:ebics:H005"), _
 System.SerializableAttribute()> _
Public Enum ItemsChoiceType3
    ''' <summary>
    ''' Item, at 0, is written as ##any:; the named members run from BankPubKeyDigests at 1 to
    ''' UserID at 11.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("##any:")> _
    Item
    BankPubKeyDigests
    Nonce
    NumSegments
    OrderDetails
    PartnerID
    Product
    SecurityMedium
    SystemID
    Timestamp
    TransactionID
    UserID
End Enum

'''<summary>
'''eBICS TransactionPhaseType
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005"), _
 System.SerializableAttribute()> _
Public Enum TransactionPhaseType
    ''' <summary>
    ''' The global TransactionPhaseType gives explicit XmlEnum names, while this one relies on
    ''' member names and sets the urn:org:ebics:H005 type namespace; both produce the texts
    ''' Initialisation, Transfer and Receipt.
    ''' </summary>
    Initialisation
    Transfer
    Receipt
End Enum
End Namespace
