' Models the SignedInfo element: an optional Id, one CanonicalizationMethod, one SignatureMethod
' and a list of Reference elements. The three object properties create their object when it is
' Nothing, so reading any of them always yields an instance. MakeSchemaCompliant relies on this.
' It reads through the properties, which fills in missing children, then passes the call on to
' each child, leaving a minimal but complete structure.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace xmldsig
	<Serializable(), _
	XmlType(TypeName:="SignedInfoType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Class SignedInfoType
		<XmlAttribute(AttributeName:="Id", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="ID", _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_Id As String

		<XmlElement(Type:=GetType(CanonicalizationMethod), ElementName:="CanonicalizationMethod", _
		IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, _
		Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_CanonicalizationMethod As CanonicalizationMethod

		<XmlElement(Type:=GetType(SignatureMethod), ElementName:="SignatureMethod", IsNullable:=False, _
		Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_SignatureMethod As SignatureMethod

		''' <summary>
		''' Each Reference in the collection becomes its own Reference element, with no wrapping
		''' list element.
		''' </summary>
		<XmlElement(Type:=GetType(Reference), ElementName:="Reference", IsNullable:=False, _
		Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
		EditorBrowsable(EditorBrowsableState.Advanced)> _
		Public Obj_ReferenceCollection As ReferenceCollection

		<XmlIgnore()> _
		Public Property Id() As String
			Get
				Return Obj_Id
			End Get
			Set(ByVal Value As String)
				Obj_Id = Value
			End Set
		End Property

		''' <summary>
		''' Lazy getter: reading this on a SignedInfo built without a canonicalization method
		''' creates an empty one, which is then serialized.
		''' </summary>
		<XmlIgnore()> _
		Public Property CanonicalizationMethod() As CanonicalizationMethod
			Get
				If Obj_CanonicalizationMethod Is Nothing Then
					Obj_CanonicalizationMethod = New CanonicalizationMethod
				End If
				Return Obj_CanonicalizationMethod
			End Get
			Set(ByVal Value As CanonicalizationMethod)
				Obj_CanonicalizationMethod = Value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property SignatureMethod() As SignatureMethod
			Get
				If Obj_SignatureMethod Is Nothing Then
					Obj_SignatureMethod = New SignatureMethod
				End If
				Return Obj_SignatureMethod
			End Get
			Set(ByVal Value As SignatureMethod)
				Obj_SignatureMethod = Value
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
			' Going through the property rather than Obj_CanonicalizationMethod is what creates
			' the element when it is missing. Calling the method directly on a Nothing field would
			' throw a NullReferenceException.
			Me.CanonicalizationMethod.MakeSchemaCompliant()
			Me.SignatureMethod.MakeSchemaCompliant()
			' For example, a freshly constructed SignedInfo ends up with a CanonicalizationMethod,
			' a SignatureMethod and exactly one Reference, each having had MakeSchemaCompliant
			' called. With two existing References, none is added and both are processed.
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
