' Models an XML-DSig Manifest as an optional Id attribute and a list of Reference elements. It
' also behaves as a collection itself: its collection-style members all forward to the
' ReferenceCollection property. That property creates the underlying collection on first use, so
' none of these calls meets Nothing.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Collections
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ManifestType", Namespace:="http://www.w3.org/2000/09/xmldsig#"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ManifestType
    
    <System.Xml.Serialization.XmlAttributeAttribute("Id", _
        Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, _
        DataType:="ID", _
        Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Id As String
    
    <System.Xml.Serialization.XmlElementAttribute("Reference", _
        Type:=GetType(Reference), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ReferenceCollection As ReferenceCollection

 ''' <summary>
 ''' DispId -4 is the COM enumerator dispatch id, so COM clients can use For Each directly on a
 ''' manifest.
 ''' </summary>
 <System.Runtime.InteropServices.DispId(-4)> _
Public Function GetEnumerator() As IEnumerator
Return Me.ReferenceCollection.GetEnumerator
End Function
Public Function Add(ByVal obj As Reference) As Reference
Return Me.ReferenceCollection.Add(obj)
End Function
<System.Xml.Serialization.XmlIgnore()> _
Default Public ReadOnly Property Item(ByVal index As Integer) As Reference
Get
Return Me.ReferenceCollection.Item(index)
End Get
End Property
<System.Xml.Serialization.XmlIgnore()> _
Public ReadOnly Property Count() As Integer
Get
Return Me.ReferenceCollection.Count
End Get
End Property
Public Sub Clear()
Me.ReferenceCollection.Clear
End Sub
''' <summary>
''' Looks up the Reference at index, removes that object from the collection and returns it. An
''' Integer argument binds to this overload rather than the Object one.
''' </summary>
Public Function Remove(ByVal index As Integer) As Reference
Dim obj As Reference = Me.ReferenceCollection.Item(index)
Remove = obj
Me.ReferenceCollection.Remove(obj)
End Function
''' <summary>
''' The argument is cast to Reference, so passing an object of another type throws
''' InvalidCastException before anything is removed.
''' </summary>
Public Sub Remove(ByVal obj As Object)
Me.ReferenceCollection.Remove(CType(obj, Reference))
End Sub
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Id() As String
        Get
            Return Me.Obj_Id
        End Get
        Set
            Me.Obj_Id = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ReferenceCollection() As ReferenceCollection
        Get
            If (Me.Obj_ReferenceCollection Is Nothing) Then
                Me.Obj_ReferenceCollection = New ReferenceCollection
            End If
            Return Me.Obj_ReferenceCollection
        End Get
        Set
            Me.Obj_ReferenceCollection = value
        End Set
    End Property
End Class
