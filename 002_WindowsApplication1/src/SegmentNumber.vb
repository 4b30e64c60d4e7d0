' Holds a segment number that is written as the element's text content, with an optional
' lastSegment boolean attribute. Both setters raise their Specified flags. The attribute is left
' out while Obj_lastSegmentSpecified is False, and the serializer sets that flag to True when it
' reads the attribute.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="SegmentNumber", Namespace:="http://www.ebics.org/H003")>  _
Public Class SegmentNumber
    ''' <summary>
    ''' Unqualified boolean attribute, written as true or false.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute(AttributeName:="lastSegment", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_lastSegment As Boolean

    <System.Xml.Serialization.XmlIgnore(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_lastSegmentSpecified As Boolean

    ''' <summary>
    ''' XmlText makes the decimal the element's own content rather than a child element. For
    ''' example, Value 3 with lastSegment True writes the attribute lastSegment="true" around the
    ''' text 3.
    ''' </summary>
    <System.Xml.Serialization.XmlText(DataType:="decimal"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As Decimal

    <System.Xml.Serialization.XmlIgnore(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ValueSpecified As Boolean

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property lastSegment() As Boolean
        Get
            Return Obj_lastSegment
        End Get
        Set(ByVal value As Boolean)
            Obj_lastSegment = value
            ' Without this flag, a lastSegment of False set by a caller and the unset default
            ' would look the same.
            Obj_lastSegmentSpecified = true
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Value() As Decimal
        Get
            Return Obj_Value
        End Get
        Set(ByVal value As Decimal)
            Obj_Value = value
            Obj_ValueSpecified = true
        End Set
    End Property

    Public Sub New()
        MyBase.New
    End Sub
End Class
