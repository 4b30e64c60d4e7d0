' Access parameters: one or more URL elements, an institute name and a host ID, with other child
' elements kept in Any.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HPDAccessParamsType

    ''' <summary>
    ''' Repeated URL elements map straight into this array, one entry each, with no wrapper element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("URL")> _
    Public URL() As HPDAccessParamsTypeURL

    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
    Public Institute As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public HostID As String

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HPDAccessParamsTypeURL

    ''' <summary>
    ''' valid_from is written only when valid_fromSpecified is True, and reading sets the flag when
    ''' the attribute is present. A URL without the attribute leaves valid_from at Date.MinValue.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public valid_from As Date

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public valid_fromSpecified As Boolean

    <System.Xml.Serialization.XmlTextAttribute(DataType:="anyURI")> _
    Public Value As String
End Class
End Namespace
