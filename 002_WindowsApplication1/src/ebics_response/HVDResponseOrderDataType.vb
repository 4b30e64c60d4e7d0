' Root class for HVDResponseOrderData. It holds a data digest, display file and bank signature as
' base64 element text, plus flags for whether order data and details are available, the order size
' and the signers.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlRootAttribute("HVDResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
Public Class HVDResponseOrderDataType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
    Public DataDigest() As Byte

    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
    Public DisplayFile() As Byte

    ''' <summary>
    ''' Plain Boolean elements with no Specified flag are always written, as false when unset.
    ''' </summary>
    Public OrderDataAvailable As Boolean

    ''' <summary>
    ''' The order size is text because the positiveInteger schema type maps to a string, so callers
    ''' must parse it themselves.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
    Public OrderDataSize As String

    Public OrderDetailsAvailable As Boolean

    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
    Public BankSignature() As Byte

    <System.Xml.Serialization.XmlElementAttribute("SignerInfo")> _
    Public SignerInfo() As SignerInfoType

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class
End Namespace
