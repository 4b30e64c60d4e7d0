' Defines XmlSerializer mappings for order parameter elements in the EBICS H002 namespace, each
' class marked as a root element so it can be serialized or deserialized on its own. The HVD, HVE,
' HVS and HVT classes share PartnerID, OrderType and OrderID token elements followed by an Any
' array, while HVU and HVZ carry only OrderTypes. HVTOrderParamsType also nests an OrderFlags
' element whose base type holds attributes with declared defaults. StandardOrderParamsType and
' GenericOrderParamsType carry a date range and a flat list of Parameter elements.
Namespace ebics_response

    ''' <summary>
    ''' The serializer writes the child elements in field declaration order: PartnerID, OrderType,
    ''' OrderID, then whatever Any holds.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HVDOrderParams", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVDOrderParamsType

        ''' <summary>
        ''' DataType token maps the element to xs:token, while the member stays a plain String.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public PartnerID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderType As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderID As String

        ''' <summary>
        ''' On deserialization, child elements that match no named member are collected here. On
        ''' serialization they are written after OrderID, and Nothing writes no extra elements.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    ''' <summary>
    ''' Same layout as HVDOrderParamsType under the root name HVEOrderParams.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HVEOrderParams", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVEOrderParamsType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public PartnerID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderType As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderID As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    ''' <summary>
    ''' Same layout as HVDOrderParamsType under the root name HVSOrderParams.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HVSOrderParams", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVSOrderParamsType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public PartnerID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderType As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderID As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    ''' <summary>
    ''' Extends the shared PartnerID, OrderType and OrderID layout with OrderFlags and repeated
    ''' Parameter elements, both written before Any.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HVTOrderParams", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVTOrderParamsType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public PartnerID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderType As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderID As String

        ''' <summary>
        ''' With no attribute, this is written as an OrderFlags element of the derived type. Nothing
        ''' omits it.
        ''' </summary>
        Public OrderFlags As HVTOrderParamsTypeOrderFlags

        ''' <summary>
        ''' XmlElementAttribute on an array writes each item as a sibling Parameter element with no
        ''' wrapping element. Nothing or an empty array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Parameter")> _
        Public Parameter() As Parameter

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    ''' <summary>
    ''' Adds no members and gives the nested OrderFlags element its own type. The XmlInclude on the
    ''' base registers it with the serializer.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HVTOrderParamsTypeOrderFlags
        Inherits HVTOrderFlagsType

    End Class

    ''' <summary>
    ''' XmlInclude lets the serializer accept the derived flags type wherever this base type is the
    ''' declared type.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HVTOrderParamsTypeOrderFlags))> _
    Public Class HVTOrderFlagsType

        ''' <summary>
        ''' Because of DefaultValue False, the serializer omits the attribute while it is False, so
        ''' only completeOrderData="true" ever appears. A missing attribute on read leaves the
        ''' initializer's False.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(False)> _
        Public completeOrderData As Boolean = False

        ''' <summary>
        ''' The serializer requires a String for nonNegativeInteger. The default check compares
        ''' strings: "100" is omitted, but "50" and even "0100" are written as attributes.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger"), _
         System.ComponentModel.DefaultValueAttribute("100")> _
        Public fetchLimit As String = "100"

        ''' <summary>
        ''' An offset of "0" matches the DefaultValue and is not written. Any other string, such as
        ''' "200", produces fetchOffset="200".
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger"), _
         System.ComponentModel.DefaultValueAttribute("0")> _
        Public fetchOffset As String = "0"

        ''' <summary>
        ''' Collects attributes on the flags element that match no named field, and writes them back
        ''' out on serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public AnyAttr() As System.Xml.XmlAttribute

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HVUOrderParams", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVUOrderParamsType

        ''' <summary>
        ''' A single token element. Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderTypes As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HVZOrderParams", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVZOrderParamsType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderTypes As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("StandardOrderParams", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class StandardOrderParamsType

        ''' <summary>
        ''' Nothing omits the DateRange element entirely.
        ''' </summary>
        Public DateRange As StandardOrderParamsTypeDateRange

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class StandardOrderParamsTypeDateRange

        ''' <summary>
        ''' DataType date writes only the calendar date, so any time part is dropped. Date is a
        ''' value type, so it is always written, and an unset value appears as 0001-01-01.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Start As Date

        ''' <summary>
        ''' Bracketed because End is a Visual Basic keyword. The element name stays End.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public [End] As Date

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("GenericOrderParams", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class GenericOrderParamsType

        ''' <summary>
        ''' Written as flat, repeated Parameter elements. An empty or Nothing array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Parameter")> _
        Public Parameter() As Parameter

    End Class

End Namespace
