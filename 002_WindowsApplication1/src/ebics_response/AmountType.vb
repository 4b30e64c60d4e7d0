' Holds a decimal amount written as element text with a Currency attribute. EUR is both the
' constructor value and the declared default, so it is left out when writing and assumed when
' absent.
Imports System.Xml.Serialization
Imports System.ComponentModel
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AmountType

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), _
     System.ComponentModel.DefaultValueAttribute("EUR")> _
    Public Currency As String

    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Value As Decimal

    Public Sub New()
        MyBase.New()
        Me.Currency = "EUR"
    End Sub
End Class
End Namespace
