' Lets the order parameters be used as a list. Enumeration, indexing, Count, Add, Clear and both
' Remove forms all forward to the ParameterCollection property. That property creates an empty
' collection on first read, so every forwarding member works even on a new instance without a null
' check. On serialization each item becomes its own Parameter element, with no element wrapping
' the collection.
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="GenericOrderParamsType", Namespace:="http://www.ebics.org/H003")>  _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class GenericOrderParamsType
    ''' <summary>
    ''' Because XmlElement is placed on a collection, the items are written flat as repeated
    ''' Parameter children of this element.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(Type:=GetType(Parameter), ElementName:="Parameter", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ParameterCollection As ParameterCollection

    ''' <summary>
    ''' DispId -4 is the COM dispatch ID for a new enumerator, which lets COM clients enumerate this
    ''' object with For Each.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(-4)>  _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return Me.ParameterCollection.GetEnumerator
    End Function

    Public Function Add(ByVal obj As Parameter) As Parameter
        Return Me.ParameterCollection.Add(obj)
    End Function

    <System.Xml.Serialization.XmlIgnore()>  _
    Default Public ReadOnly Property Item(ByVal index As Integer) As Parameter
        Get
            Return Me.ParameterCollection.Item(index)
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.ParameterCollection.Count
        End Get
    End Property

    Public Sub Clear()
        Me.ParameterCollection.Clear
    End Sub

    Public Function Remove(ByVal index As Integer) As Parameter
        Dim removed As Parameter
        Dim obj As Parameter
        ' The item is fetched first so it can be returned after removal. Removal is then done by
        ' the object, not by the index.
        obj = Me.ParameterCollection.Item(index)
        removed = obj
        Me.ParameterCollection.Remove(obj)
        Return removed
    End Function

    Public Sub Remove(ByVal obj As Object)
        ' CType throws InvalidCastException when obj is not a Parameter; Nothing passes through as
        ' Nothing.
        Me.ParameterCollection.Remove(CType(obj,Parameter))
    End Sub
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ParameterCollection() As ParameterCollection
        Get
            ' Creates the collection on first use and keeps it in the field, so later reads return
            ' the same instance.
            If (Not (Obj_ParameterCollection) Is Nothing) Then
                Return Obj_ParameterCollection
            End If
            Obj_ParameterCollection = New ParameterCollection
            Return Obj_ParameterCollection
        End Get
        Set(ByVal value As ParameterCollection)
            Obj_ParameterCollection = value
        End Set
    End Property

    Public Sub New()
        MyBase.New
    End Sub
End Class
