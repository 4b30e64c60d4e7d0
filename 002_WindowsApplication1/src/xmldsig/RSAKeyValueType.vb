' Holds an RSA public key as Modulus and Exponent byte arrays, which XmlSerializer writes as
' base64 child elements in the XML Signature namespace. The properties pass the array references
' through unchanged, and the bytes are stored as given without conversion.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="RSAKeyValueType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class RSAKeyValueType
		<XmlElement(ElementName:="Modulus", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Modulus() As Byte

		''' <summary>
		''' For example, an exponent held as the three bytes 01 00 01 is written as the base64 text
		''' AQAB.
		''' </summary>
		<XmlElement(ElementName:="Exponent", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Exponent() As Byte

		<XmlIgnore()> _
		Public Property Modulus() As Byte()
			Get
				Return Obj_Modulus
			End Get
			Set(ByVal Value() As Byte)
				Obj_Modulus = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Exponent() As Byte()
			Get
				Return Obj_Exponent
			End Get
			Set(ByVal Value() As Byte)
				Obj_Exponent = Value
			End Set
		End Property

		''' <summary>
		''' Empty, so a missing Modulus or Exponent is not filled in here.
		''' </summary>
		Public Sub MakeSchemaCompliant()
		End Sub
	End Class
End Namespace
