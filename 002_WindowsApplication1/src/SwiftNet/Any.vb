' XML-serializable holder for mixed content in the urn:swift:sag:xsd:fta.param.1.0 namespace.
' Unrecognised child elements are collected into f, and the element's text content goes into
' __Value, which the Value property reads and writes.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Namespace SwiftNet
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Any", Namespace:="urn:swift:sag:xsd:fta.param.1.0"), _
  System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public Class Any
    ''' <summary>
    ''' XmlAnyElement makes the serializer keep every child element it has no mapping for, so
    ''' nothing in the input is dropped.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> Public f() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
   Public __Value As String

    ''' <summary>
    ''' XmlIgnore stops the text from also being written as a separate Value element, since __Value
    ''' already carries it.
    ''' </summary>
    <XmlIgnore()> Public Property Value() As String
        Get
            Return __Value
        End Get
        Set(ByVal value_ As String)
            __Value = value_
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class
End Namespace
