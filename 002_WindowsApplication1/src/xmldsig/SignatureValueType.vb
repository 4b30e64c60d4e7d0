' Maps a SignatureValue element whose text content is the signature bytes in base64, along with an
' optional Id attribute. The Value property hands out and accepts the same array the serializer
' uses, and MakeSchemaCompliant leaves the element as it is.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="SignatureValueType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class SignatureValueType
		<XmlAttribute(AttributeName:="Id", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="ID", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Id As String

		''' <summary>
		''' XmlText with base64Binary turns the byte array into the element's text. For example, 64
		''' bytes become 88 base64 characters.
		''' </summary>
		<XmlText(DataType:="base64Binary"), EditorBrowsable(EditorBrowsableState.Advanced)> Public Obj_Value() As Byte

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
		Public Property Value() As Byte()
			Get
				Return Obj_Value
			End Get
			Set(ByVal Value() As Byte)
				Obj_Value = Value
			End Set
		End Property

		Public Sub MakeSchemaCompliant()
		End Sub
	End Class
End Namespace
