' Describes an order: its type, transfer type, format, description text and required signature
' count. Any child elements with other names are kept in Any.
Imports System.Xml.Serialization
Imports System.ComponentModel
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AuthOrderInfoType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public OrderType As String

    Public TransferType As TransferType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public OrderFormat As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
    Public Description As String

    ''' <summary>
    ''' The count is held as text because the schema integer type maps to a string. The constructor
    ''' sets 0 to match the default, so 0 is not written and an absent element reads as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger"), DefaultValue("0")> _
    Public NumSigRequired As String

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    Public Sub New()
        MyBase.New()
        Me.NumSigRequired = "0"
    End Sub
End Class
End Namespace
