' Holds DSA public key parameters as seven byte arrays, each written by XmlSerializer as a
' base64-encoded child element in the XML Signature namespace. Each field is exposed through an
' XmlIgnore property that reads or replaces the array reference directly, so the caller and this
' object share one array. Values are stored exactly as given. MakeSchemaCompliant adds nothing, so
' the object serializes only the parameters a caller has set.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="DSAKeyValueType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class DSAKeyValueType
		''' <summary>
		''' With IsNullable False, a field left as Nothing produces no element at all rather than an
		''' empty or nil one. A set array of 3 bytes, for instance, becomes 4 base64 characters.
		''' </summary>
		<XmlElement(ElementName:="P", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_P() As Byte

		<XmlElement(ElementName:="Q", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Q() As Byte

		<XmlElement(ElementName:="G", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_G() As Byte

		<XmlElement(ElementName:="Y", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Y() As Byte

		<XmlElement(ElementName:="J", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_J() As Byte

		<XmlElement(ElementName:="Seed", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Seed() As Byte

		''' <summary>
		''' PgenCounter is also declared base64Binary, so it travels as raw bytes rather than as a
		''' number.
		''' </summary>
		<XmlElement(ElementName:="PgenCounter", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_PgenCounter() As Byte

		''' <summary>
		''' Getter and setter pass the reference straight through, so editing the bytes of the
		''' returned array changes what will be serialized.
		''' </summary>
		<XmlIgnore()> _
		Public Property P() As Byte()
			Get
				Return Obj_P
			End Get
			Set(ByVal Value() As Byte)
				Obj_P = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Q() As Byte()
			Get
				Return Obj_Q
			End Get
			Set(ByVal Value() As Byte)
				Obj_Q = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property G() As Byte()
			Get
				Return Obj_G
			End Get
			Set(ByVal Value() As Byte)
				Obj_G = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Y() As Byte()
			Get
				Return Obj_Y
			End Get
			Set(ByVal Value() As Byte)
				Obj_Y = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property J() As Byte()
			Get
				Return Obj_J
			End Get
			Set(ByVal Value() As Byte)
				Obj_J = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Seed() As Byte()
			Get
				Return Obj_Seed
			End Get
			Set(ByVal Value() As Byte)
				Obj_Seed = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property PgenCounter() As Byte()
			Get
				Return Obj_PgenCounter
			End Get
			Set(ByVal Value() As Byte)
				Obj_PgenCounter = Value
			End Set
		End Property

		''' <summary>
		''' Nothing is added or validated here, so a key parameter that is missing stays missing
		''' after this call.
		''' </summary>
		Public Sub MakeSchemaCompliant()
		End Sub
	End Class
End Namespace
