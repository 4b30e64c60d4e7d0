' Maps a SignatureProperty element with a Target anyURI attribute, an optional Id, one arbitrary
' child element and text content. The XmlIgnore properties are thin wrappers over the serialized
' Obj_ fields. MakeSchemaCompliant adds nothing, so a Target left as Nothing is simply omitted
' from the output.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="SignaturePropertyType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class SignaturePropertyType
		''' <summary>
		''' Target is stored and written exactly as given. Nothing here checks that it matches the
		''' Id of any signature.
		''' </summary>
		<XmlAttribute(AttributeName:="Target", Form:=Schema.XmlSchemaForm.Unqualified, _
		DataType:="anyURI", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Target As String

		<XmlAttribute(AttributeName:="Id", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="ID", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Id As String

		''' <summary>
		''' Only one unmatched child element fits here. On output it is written together with any
		''' Value text.
		''' </summary>
		<XmlAnyElement()> _
		Public Any As XmlElement

		<XmlText(DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Value As String = Nothing

		<XmlIgnore()> _
		Public Property Target() As String
			Get
				Return Obj_Target
			End Get
			Set(ByVal Value As String)
				Obj_Target = Value
			End Set
		End Property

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
		Public Property Value() As String
			Get
				Return Obj_Value
			End Get
			Set(ByVal Value As String)
				Obj_Value = Value
			End Set
		End Property

		Public Sub MakeSchemaCompliant()
		End Sub
	End Class
End Namespace
