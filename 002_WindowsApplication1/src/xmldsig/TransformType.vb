' Maps a Transform element with an Algorithm attribute, one arbitrary child element, a list of
' XPath string elements and text content. The XPathCollection property creates its collection on
' first read. MakeSchemaCompliant uses that property to make sure at least one XPath entry exists.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="TransformType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class TransformType
		<XmlAttribute(AttributeName:="Algorithm", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Algorithm As String

		<XmlAnyElement()> _
		Public Any As XmlElement

		''' <summary>
		''' Each string in the collection is written as a separate XPath element. Type String tells
		''' the serializer what kind of item XPathCollection holds.
		''' </summary>
		<XmlElement(Type:=GetType(String), ElementName:="XPath", IsNullable:=False, _
		Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_XPathCollection As XPathCollection

		<XmlText(DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Value As String = Nothing

		<XmlIgnore()> _
		Public Property Algorithm() As String
			Get
				Return Obj_Algorithm
			End Get
			Set(ByVal Value As String)
				Obj_Algorithm = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property XPathCollection() As XPathCollection
			Get
				If Obj_XPathCollection Is Nothing Then
					Obj_XPathCollection = New XPathCollection
				End If
				Return Obj_XPathCollection
			End Get
			Set(ByVal Value As XPathCollection)
				Obj_XPathCollection = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Value() As String
			Get
				Return Obj_Value
			End Get
			Set(ByVal Value As String)
				Obj_Value = Value
			End Set
		End Property

		Public Sub MakeSchemaCompliant()
			' For example, a transform with no XPath entries gets a single empty-string entry, so
			' one XPath element is written. If any entries already exist, they are left untouched.
			If Me.XPathCollection.Count = 0 Then
				Me.XPathCollection.Add("")
			End If
		End Sub
	End Class
End Namespace
