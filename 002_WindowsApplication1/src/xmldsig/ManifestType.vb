' Models a Manifest element: an optional Id attribute and a list of Reference children serialized
' straight from a ReferenceCollection field. The class also acts as a list wrapper. It forwards
' enumeration, indexing, Count, Clear, Add and Remove to that collection through the
' ReferenceCollection property, which creates the collection on first use, so none of these calls
' meet Nothing. MakeSchemaCompliant ensures at least one Reference exists and then normalizes each
' one.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="ManifestType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class ManifestType
		<XmlAttribute(AttributeName:="Id", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="ID", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Id As String

		''' <summary>
		''' The XmlElement attribute on a collection field makes each item appear as its own
		''' Reference element directly under Manifest, with no wrapping list element.
		''' </summary>
		<XmlElement(Type:=GetType(Reference), ElementName:="Reference", IsNullable:=False, _
		Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_ReferenceCollection As ReferenceCollection

		''' <summary>
		''' DispId -4 marks this as the standard COM enumerator, which lets COM clients use For Each
		''' over the references.
		''' </summary>
		<System.Runtime.InteropServices.DispId(-4)> _
		Public Function GetEnumerator() As IEnumerator
			Return Me.ReferenceCollection.GetEnumerator()
		End Function

		<XmlIgnore()> _
		Default Public ReadOnly Property Item(ByVal index As Integer) As Reference
			Get
				Return ReferenceCollection.Item(index)
			End Get
		End Property

		<XmlIgnore()> _
		Public ReadOnly Property Count() As Integer
			Get
				Return Me.ReferenceCollection.Count
			End Get
		End Property

		Public Sub Clear()
			Me.ReferenceCollection.Clear()
		End Sub

		''' <summary>
		''' The item is fetched by index and set as the return value before it is removed by
		''' reference, so the caller receives the Reference that was taken out.
		''' </summary>
		Public Function Remove(ByVal index As Integer) As Reference
			Dim obj As Reference = Me.ReferenceCollection.Item(index)
			Remove = obj
			Me.ReferenceCollection.Remove(obj)
		End Function

		''' <summary>
		''' Accepts any object but converts it with CType to Reference, so passing an unrelated type
		''' raises a cast exception before the collection is touched.
		''' </summary>
		Public Sub Remove(ByVal obj As Object)
			Me.ReferenceCollection.Remove(CType(obj, Reference))
		End Sub

		Public Function Add(ByVal obj As Reference) As Reference
			Return Me.ReferenceCollection.Add(obj)
		End Function

		<XmlIgnore()> _
		Public Property Id() As String
			Get
				Return Obj_Id
			End Get
			Set(ByVal Value As String)
				Obj_Id = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property ReferenceCollection() As ReferenceCollection
			Get
				If Obj_ReferenceCollection Is Nothing Then
					Obj_ReferenceCollection = New ReferenceCollection
				End If
				Return Obj_ReferenceCollection
			End Get
			Set(ByVal Value As ReferenceCollection)
				Obj_ReferenceCollection = Value
			End Set
		End Property

		Public Sub MakeSchemaCompliant()
			' For example, a new Manifest with no references gets one added through Add(), and
			' that new Reference is made compliant. With three references, each of the three is
			' processed and none is added.
			If Me.ReferenceCollection.Count = 0 Then
				Dim n1 As Reference = Me.ReferenceCollection.Add()
				n1.MakeSchemaCompliant()
			Else
				For Each n1 As Reference In Me.ReferenceCollection
					n1.MakeSchemaCompliant()
				Next n1
			End If
		End Sub
	End Class
End Namespace
