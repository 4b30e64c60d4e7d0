' Order details for an HVU response: the order type and ID, its size, signing progress, who has
' signed and who originated the order. HVZ order details reuse the signing and originator classes.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVUOrderDetailsType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public OrderType As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public OrderID As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
    Public OrderDataSize As String

    Public SigningInfo As HVUSigningInfoType

    <System.Xml.Serialization.XmlElementAttribute("SignerInfo")> _
    Public SignerInfo() As SignerInfoType

    Public OriginatorInfo As HVUOriginatorInfoType

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVUSigningInfoType

    ''' <summary>
    ''' readyToBeSigned and both counts are always written when set. The counts are text because
    ''' schema integer types map to strings, so comparing NumSigDone with NumSigRequired needs
    ''' parsing first.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public readyToBeSigned As Boolean

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")> _
    Public NumSigRequired As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
    Public NumSigDone As String
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVUOriginatorInfoType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public PartnerID As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public UserID As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
    Public Name As String

    ''' <summary>
    ''' With no data type given, the timestamp is written as a full dateTime.
    ''' </summary>
    Public Timestamp As Date

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class
End Namespace
