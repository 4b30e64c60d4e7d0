' Maps an Object element: a container with optional Id, MimeType and Encoding attributes plus one
' arbitrary child element or text. All four string values are stored as given. The XmlIgnore
' properties only read and write the Obj_ fields, and MakeSchemaCompliant leaves the object
' unchanged.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="ObjectType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class ObjectType
		<XmlAttribute(AttributeName:="Id", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="ID", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Id As String

		<XmlAttribute(AttributeName:="MimeType", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="string", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_MimeType As String

		''' <summary>
		''' Encoding is typed anyURI, so it names an encoding by identifier rather than holding
		''' encoded bytes. The content itself stays in Any or Value.
		''' </summary>
		<XmlAttribute(AttributeName:="Encoding", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Encoding As String

		''' <summary>
		''' A single XmlElement, so at most one foreign child element is held as the object content.
		''' </summary>
		<XmlAnyElement()> _
		Public Any As XmlElement

		''' <summary>
		''' Holds the text content of the element. While it stays Nothing, no text is written.
		''' </summary>
		<XmlText(DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Value As String = Nothing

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
		Public Property MimeType() As String
			Get
				Return Obj_MimeType
			End Get
			Set(ByVal Value As String)
				Obj_MimeType = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Encoding() As String
			Get
				Return Obj_Encoding
			End Get
			Set(ByVal Value As String)
				Obj_Encoding = Value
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

		''' <summary>
		''' No defaults are filled in, so an Object with nothing set serializes with no attributes
		''' and no content.
		''' </summary>
		Public Sub MakeSchemaCompliant()
		End Sub
	End Class
End Namespace
