' Maps the XML Signature CanonicalizationMethod element for XmlSerializer: the Algorithm
' attribute, any unknown child elements and the element's text. The public Obj_ fields carry the
' serialized data. The XmlIgnore properties expose the same fields, so nothing is written twice.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="CanonicalizationMethodType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class CanonicalizationMethodType
		<XmlAttribute(AttributeName:="Algorithm", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Algorithm As String

		''' <summary>
		''' On read, child elements that no other member matches are collected here, and they are
		''' written back on output.
		''' </summary>
		<XmlAnyElement()> _
		Public Any() As XmlElement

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
		Public Property Value() As String
			Get
				Return Obj_Value
			End Get
			Set(ByVal Value As String)
				Obj_Value = Value
			End Set
		End Property

		''' <summary>
		''' Empty here, so a parent's compliance pass leaves this element unchanged.
		''' </summary>
		Public Sub MakeSchemaCompliant()
		End Sub
	End Class
End Namespace
