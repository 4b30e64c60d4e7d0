' Represents a KeyValue element that may carry a DSAKeyValue, an RSAKeyValue, one unrecognized
' child element or text. The DSA and RSA properties create their object on first read. Simply
' reading one therefore makes it appear in the next serialized output.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="KeyValueType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class KeyValueType
		<XmlElement(Type:=GetType(DSAKeyValue), ElementName:="DSAKeyValue", _
		IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_DSAKeyValue As DSAKeyValue

		<XmlElement(Type:=GetType(RSAKeyValue), ElementName:="RSAKeyValue", _
		IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_RSAKeyValue As RSAKeyValue

		''' <summary>
		''' This is a single XmlElement, not an array, so it can hold only one unmatched child.
		''' </summary>
		<XmlAnyElement()> _
		Public Any As XmlElement

		<XmlText(DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Value As String = Nothing

		''' <summary>
		''' The lazy getter replaces a Nothing field with a new DSAKeyValue before returning, so the
		''' result is never Nothing. To drop the element, assign Nothing and then avoid reading this
		''' property.
		''' </summary>
		<XmlIgnore()> _
		Public Property DSAKeyValue() As DSAKeyValue
			Get
				If Obj_DSAKeyValue Is Nothing Then
					Obj_DSAKeyValue = New DSAKeyValue
				End If
				Return Obj_DSAKeyValue
			End Get
			Set(ByVal Value As DSAKeyValue)
				Obj_DSAKeyValue = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RSAKeyValue() As RSAKeyValue
			Get
				If Obj_RSAKeyValue Is Nothing Then
					Obj_RSAKeyValue = New RSAKeyValue
				End If
				Return Obj_RSAKeyValue
			End Get
			Set(ByVal Value As RSAKeyValue)
				Obj_RSAKeyValue = Value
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
		''' Only the key values already present are made compliant; no new child element is created.
		''' </summary>
		Public Sub MakeSchemaCompliant()
			' Testing the fields instead of the properties keeps the lazy getters from creating an
			' empty key value just to check it.
			If Obj_DSAKeyValue IsNot Nothing Then
				Obj_DSAKeyValue.MakeSchemaCompliant()
			End If
			If Obj_RSAKeyValue IsNot Nothing Then
				Obj_RSAKeyValue.MakeSchemaCompliant()
			End If
		End Sub
	End Class
End Namespace
