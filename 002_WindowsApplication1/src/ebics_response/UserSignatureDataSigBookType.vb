' Root class for a UserSignatureData document: a list of order signatures, each tagged with a
' partner ID attribute and carrying its signature bytes as base64 text. Child elements it does not
' map are kept in Any.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlRootAttribute("UserSignatureData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
Public Class UserSignatureDataSigBookType

    <System.Xml.Serialization.XmlElementAttribute("OrderSignature")> _
    Public OrderSignature() As UserSignatureDataSigBookTypeOrderSignature

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class UserSignatureDataSigBookTypeOrderSignature

    ''' <summary>
    ''' PartnerID is left out of the output when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public PartnerID As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")> _
    Public Value() As Byte
End Class
End Namespace
