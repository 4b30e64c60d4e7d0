' Root class for HPDResponseOrderData, combining access and protocol parameters. Unlike every
' other root class here, it has no Any field, so child elements it does not map are not retained.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlRootAttribute("HPDResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
Public Class HPDResponseOrderDataType

    Public AccessParams As HPDAccessParamsType

    Public ProtocolParams As HPDProtocolParamsType
End Class
End Namespace
