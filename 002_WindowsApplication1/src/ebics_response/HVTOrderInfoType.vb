' An order summary used in HVT responses. It holds a format, one or more account entries, an
' execution date, an amount with an optional credit marker and typed descriptions.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVTOrderInfoType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public OrderFormat As String

    <System.Xml.Serialization.XmlElementAttribute("AccountInfo")> _
    Public AccountInfo() As HVTAccountInfoType

    ''' <summary>
    ''' ExecutionDate wraps a value of the date data type, so any time part of its Value is dropped
    ''' on writing.
    ''' </summary>
    Public ExecutionDate As HVTOrderInfoTypeExecutionDate

    Public Amount As HVTOrderInfoTypeAmount

    <System.Xml.Serialization.XmlElementAttribute("Description")> _
    Public Description() As HVTOrderInfoTypeDescription

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVTOrderInfoTypeExecutionDate

    <System.Xml.Serialization.XmlTextAttribute(DataType:="date")> _
    Public Value As Date
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVTOrderInfoTypeAmount

    ''' <summary>
    ''' isCredit is written only when isCreditSpecified is True. After a read, the flag shows
    ''' whether the attribute was present, so False with the flag off means no value was given
    ''' rather than a stated False.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public isCredit As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public isCreditSpecified As Boolean

    ''' <summary>
    ''' Unlike AmountType, this Currency has no default, so it is omitted only when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Currency As String

    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Value As Decimal
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVTOrderInfoTypeDescription

    ''' <summary>
    ''' The brackets let the member be named Type, and the XML attribute is also named Type.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public [Type] As HVTOrderInfoTypeDescriptionType

    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Value As String
End Class

End Namespace
