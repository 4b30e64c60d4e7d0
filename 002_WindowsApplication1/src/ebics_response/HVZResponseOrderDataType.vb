' Root class for HVZResponseOrderData, holding one HVZOrderDetailsType per OrderDetails child,
' with any elements it does not map kept in Any.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlRootAttribute("HVZResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
Public Class HVZResponseOrderDataType

    <System.Xml.Serialization.XmlElementAttribute("OrderDetails")> _
    Public OrderDetails() As HVZOrderDetailsType

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class
End Namespace
