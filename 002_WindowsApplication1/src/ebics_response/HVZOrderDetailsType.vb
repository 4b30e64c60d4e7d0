' Order details for an HVZ response, a fuller form of the HVU details. Besides the order identity,
' digest and availability flags, it carries order totals, information on the first order and an
' account block with its own nested classes. Signing progress, signer and originator data reuse
' the HVU and SignerInfo classes. The four account classes mirror the AccountType number and bank
' code classes member for member, but they are separate types, so values must be copied field by
' field between them.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVZOrderDetailsType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public OrderType As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public OrderID As String

    ''' <summary>
    ''' The digest bytes are written as base64 element text.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
    Public DataDigest() As Byte

    Public OrderDataAvailable As Boolean

    <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
    Public OrderDataSize As String

    Public OrderDetailsAvailable As Boolean

    ''' <summary>
    ''' TotalOrders is text under the nonNegativeInteger data type, so parsing and range checks are
    ''' left to the caller.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
    Public TotalOrders As String

    ''' <summary>
    ''' TotalAmount is written only when TotalAmountSpecified is True. After a read, the flag shows
    ''' whether the element was there, since a value of 0 alone cannot distinguish an absent element
    ''' from a zero.
    ''' </summary>
    Public TotalAmount As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public TotalAmountSpecified As Boolean

    ''' <summary>
    ''' Currency here is a child element rather than an attribute, and it has no default.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Currency As String

    Public FirstOrderInfo As HVZOrderDetailsTypeFirstOrderInfo

    Public SigningInfo As HVUSigningInfoType

    <System.Xml.Serialization.XmlElementAttribute("SignerInfo")> _
    Public SignerInfo() As SignerInfoType

    Public OriginatorInfo As HVUOriginatorInfoType

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVZOrderDetailsTypeFirstOrderInfo

    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
    Public OrderPartyInfo As String

    Public AccountInfo As HVZOrderDetailsTypeFirstOrderInfoAccountInfo
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfo

    ''' <summary>
    ''' The runtime type of each entry decides whether it is written as AccountNumber or
    ''' NationalAccountNumber, and reading maps the element name back to that type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber)), _
     System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber))> _
    Public Items() As Object

    ''' <summary>
    ''' The bank code works the same way, mapping BankCode and NationalBankCode to their own
    ''' classes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalBankCode)), _
     System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode))> _
    Public Items1() As Object
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(False)> _
    Public international As Boolean

    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
    Public Value As String

    ''' <summary>
    ''' False matches the DefaultValue, so international appears in the output only when True.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.international = False
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public format As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
    Public Value As String
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalBankCode

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public format As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
    Public Value As String
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(False)> _
    Public international As Boolean

    ''' <summary>
    ''' Prefix has no default and is omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Prefix As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
    Public Value As String

    ''' <summary>
    ''' This assignment keeps a new instance consistent with the DefaultValue of False.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.international = False
    End Sub
End Class

End Namespace
