' Root class for HPBResponseOrderData, holding the authentication, encryption and signature public
' key information, each in its own typed element. These are followed by the host ID, and any
' further elements land in Any.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlRootAttribute("HPBResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
Public Class HPBResponseOrderDataType

    Public AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType

    Public EncryptionPubKeyInfo As EncryptionPubKeyInfoType

    Public SignaturePubKeyInfo As SignaturePubKeyInfoType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public HostID As String

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class
End Namespace
