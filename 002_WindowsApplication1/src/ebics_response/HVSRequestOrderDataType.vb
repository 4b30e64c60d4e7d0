' Root class for HVSRequestOrderData, carrying only the digest of the cancelled data as base64
' text, with other child elements kept in Any.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlRootAttribute("HVSRequestOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
Public Class HVSRequestOrderDataType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
    Public CancelledDataDigest() As Byte

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class
End Namespace
