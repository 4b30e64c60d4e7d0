' Root class whose element name, HTDResponseOrderData, comes from the XmlRoot attribute rather
' than the class name. It holds partner and user information plus extra elements in Any.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlRootAttribute("HTDResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
Public Class HTDReponseOrderDataType

    Public PartnerInfo As PartnerInfoType

    Public UserInfo As UserInfoType

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class
End Namespace
