' Defines XmlSerializer-mapped classes for XML Signature types in the xmldsig namespace: key info,
' signature properties, transforms, PGP data, issuer/serial pairs and retrieval methods. Each
' class keeps its serialized state in public Obj_ fields that carry the XML attributes. Same-named
' properties marked XmlIgnore wrap those fields, so each value is written only once, and the
' getters for collections and child objects create an empty instance on first read. The list-like
' classes forward Add, Item, Count, Clear and Remove to an inner collection. MakeSchemaCompliant
' walks down the object tree, adding one placeholder to each empty list it handles and recursing
' into existing children.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.Collections
Imports System.ComponentModel

Namespace xmldsig


''' <summary>
''' Maps the KeyInfo element: an Id attribute, seven repeated child element lists, one unmapped
''' element kept in Any, and text content in Obj_Value. Each list field stays Nothing until its
''' property is read or set.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="KeyInfoType", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
<EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class KeyInfoType
	
	''' <summary>
	''' Unqualified form writes the Id attribute without a namespace prefix, even though a namespace
	''' is given here.
	''' </summary>
	<XmlAttribute(AttributeName:="Id", Form:=XmlSchemaForm.Unqualified, DataType:="ID", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_Id As String
	
	''' <summary>
	''' Type GetType(String) tells the serializer that each collection item is a plain string
	''' written as its own KeyName element; a Nothing or empty collection writes no KeyName elements
	''' at all.
	''' </summary>
	<XmlElement(Type:=GetType(String), ElementName:="KeyName", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_KeyNameCollection As KeyNameCollection
	
	<XmlElement(Type:=GetType(KeyValue), ElementName:="KeyValue", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_KeyValueCollection As KeyValueCollection
	
	<XmlElement(Type:=GetType(RetrievalMethod), ElementName:="RetrievalMethod", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_RetrievalMethodCollection As RetrievalMethodCollection
	
	<XmlElement(Type:=GetType(X509Data), ElementName:="X509Data", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_X509DataCollection As X509DataCollection
	
	<XmlElement(Type:=GetType(PGPData), ElementName:="PGPData", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_PGPDataCollection As PGPDataCollection
	
	<XmlElement(Type:=GetType(SPKIData), ElementName:="SPKIData", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_SPKIDataCollection As SPKIDataCollection
	
	''' <summary>
	''' MgmtData is a string list like KeyName, so each entry becomes one MgmtData element holding
	''' that text.
	''' </summary>
	<XmlElement(Type:=GetType(String), ElementName:="MgmtData", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_MgmtDataCollection As MgmtDataCollection
	
	''' <summary>
	''' Receives an unmapped child element during deserialization and writes it back out during
	''' serialization.
	''' </summary>
	<XmlAnyElement()> _
	Public Any As System.Xml.XmlElement
	
	''' <summary>
	''' Captures character data found directly inside the KeyInfo element rather than in a child
	''' element.
	''' </summary>
	<XmlText(DataType:="string")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_Value As String
	
	''' <summary>
	''' These XmlIgnore properties only wrap the Obj_ fields, so the serializer reaches each value
	''' through the field alone.
	''' </summary>
	<XmlIgnore()> _
	Public Property Id() As String
		Get
			Return Obj_Id
		End Get
		Set(ByVal value As String)
			Obj_Id = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property KeyNameCollection() As KeyNameCollection
		Get
			' Reading the property creates an empty collection on demand, so callers can Add
			' without a Nothing check; afterwards the field is no longer Nothing.
			If Obj_KeyNameCollection Is Nothing Then Obj_KeyNameCollection = New KeyNameCollection()
			Return Obj_KeyNameCollection
		End Get
		Set(ByVal value As KeyNameCollection)
			Obj_KeyNameCollection = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property KeyValueCollection() As KeyValueCollection
		Get
			If Obj_KeyValueCollection Is Nothing Then Obj_KeyValueCollection = New KeyValueCollection()
			Return Obj_KeyValueCollection
		End Get
		Set(ByVal value As KeyValueCollection)
			Obj_KeyValueCollection = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property RetrievalMethodCollection() As RetrievalMethodCollection
		Get
			If Obj_RetrievalMethodCollection Is Nothing Then Obj_RetrievalMethodCollection = New RetrievalMethodCollection()
			Return Obj_RetrievalMethodCollection
		End Get
		Set(ByVal value As RetrievalMethodCollection)
			Obj_RetrievalMethodCollection = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property X509DataCollection() As X509DataCollection
		Get
			If Obj_X509DataCollection Is Nothing Then Obj_X509DataCollection = New X509DataCollection()
			Return Obj_X509DataCollection
		End Get
		Set(ByVal value As X509DataCollection)
			Obj_X509DataCollection = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property PGPDataCollection() As PGPDataCollection
		Get
			If Obj_PGPDataCollection Is Nothing Then Obj_PGPDataCollection = New PGPDataCollection()
			Return Obj_PGPDataCollection
		End Get
		Set(ByVal value As PGPDataCollection)
			Obj_PGPDataCollection = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property SPKIDataCollection() As SPKIDataCollection
		Get
			If Obj_SPKIDataCollection Is Nothing Then Obj_SPKIDataCollection = New SPKIDataCollection()
			Return Obj_SPKIDataCollection
		End Get
		Set(ByVal value As SPKIDataCollection)
			Obj_SPKIDataCollection = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property MgmtDataCollection() As MgmtDataCollection
		Get
			If Obj_MgmtDataCollection Is Nothing Then Obj_MgmtDataCollection = New MgmtDataCollection()
			Return Obj_MgmtDataCollection
		End Get
		Set(ByVal value As MgmtDataCollection)
			Obj_MgmtDataCollection = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Value() As String
		Get
			Return Obj_Value
		End Get
		Set(ByVal value As String)
			Obj_Value = value
		End Set
	End Property
	
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Ensures that each child list holds at least one entry. KeyName and MgmtData get one empty
	''' string each. Each empty object list gets one new item from the parameterless Add, and that
	''' item is then made compliant. In a non-empty object list, each existing item is made
	''' compliant instead. For example, a KeyInfo holding two X509Data and nothing else keeps those
	''' two and calls MakeSchemaCompliant on each. It then gains one KeyName, KeyValue,
	''' RetrievalMethod, PGPData, SPKIData and MgmtData entry.
	''' </summary>
	Public Sub MakeSchemaCompliant()
		
		If (Me.KeyNameCollection.Count = 0) Then
			Me.KeyNameCollection.Add("")
		End If
		
		Dim KeyValueObj As KeyValue
		
		If (Me.KeyValueCollection.Count = 0) Then
			' The parameterless Add returns the new entry, which is made compliant in turn so that
			' its own nested parts are filled as well.
			KeyValueObj = Me.KeyValueCollection.Add
			KeyValueObj.MakeSchemaCompliant()
		Else
			' A non-empty list is not extended; the call recurses into each entry already present.
			For Each obj As KeyValue in Me.KeyValueCollection
				obj.MakeSchemaCompliant()
			Next
		End If
		
		Dim RetrievalMethodObj As RetrievalMethod
		
		If (Me.RetrievalMethodCollection.Count = 0) Then
			RetrievalMethodObj = Me.RetrievalMethodCollection.Add
			RetrievalMethodObj.MakeSchemaCompliant()
		Else
			For Each obj As RetrievalMethod in Me.RetrievalMethodCollection
				obj.MakeSchemaCompliant()
			Next
		End If
		
		Dim X509DataObj As X509Data
		
		If (Me.X509DataCollection.Count = 0) Then
			X509DataObj = Me.X509DataCollection.Add
			X509DataObj.MakeSchemaCompliant()
		Else
			For Each obj As X509Data in Me.X509DataCollection
				obj.MakeSchemaCompliant()
			Next
		End If
		
		Dim PGPDataObj As PGPData
		
		If (Me.PGPDataCollection.Count = 0) Then
			PGPDataObj = Me.PGPDataCollection.Add
			PGPDataObj.MakeSchemaCompliant()
		Else
			For Each obj As PGPData in Me.PGPDataCollection
				obj.MakeSchemaCompliant()
			Next
		End If
		
		Dim SPKIDataObj As SPKIData
		
		If (Me.SPKIDataCollection.Count = 0) Then
			SPKIDataObj = Me.SPKIDataCollection.Add
			SPKIDataObj.MakeSchemaCompliant()
		Else
			For Each obj As SPKIData in Me.SPKIDataCollection
				obj.MakeSchemaCompliant()
			Next
		End If
		
		' String lists get an empty placeholder string rather than a recursive call, since strings
		' have no children to fill.
		If (Me.MgmtDataCollection.Count = 0) Then
			Me.MgmtDataCollection.Add("")
		End If
		
	End Sub
	
End Class

''' <summary>
''' Maps SignatureProperties: an Id attribute plus a list of SignatureProperty elements. The object
''' also acts as a list itself by forwarding its list members to that inner collection.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="SignaturePropertiesType", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
<EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class SignaturePropertiesType
	
	<XmlAttribute(AttributeName:="Id", Form:=XmlSchemaForm.Unqualified, DataType:="ID", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_Id As String
	
	<XmlElement(Type:=GetType(SignatureProperty), ElementName:="SignatureProperty", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_SignaturePropertyCollection As SignaturePropertyCollection
	
	''' <summary>
	''' DispId -4 is the COM DISPID_NEWENUM, which lets COM clients enumerate this object with For
	''' Each; .NET For Each uses the same GetEnumerator.
	''' </summary>
	<System.Runtime.InteropServices.DispId(-4)> _
	Public Function GetEnumerator() As IEnumerator
		' Goes through the property, so enumerating an object that never held items creates an
		' empty collection instead of failing on Nothing.
		Return Me.SignaturePropertyCollection.GetEnumerator()
	End Function
	
	Public Function Add(ByVal obj As SignatureProperty) As SignatureProperty
		Return Me.SignaturePropertyCollection.Add(obj)
	End Function
	
	''' <summary>
	''' Index bounds are enforced by the inner collection; this class adds no checks of its own.
	''' </summary>
	<XmlIgnore()> _
	Default Public ReadOnly Property Item(ByVal index As Integer) As SignatureProperty
		Get
			Return Me.SignaturePropertyCollection(index)
		End Get
	End Property
	
	<XmlIgnore()> _
	Public ReadOnly Property Count() As Integer
		Get
			Return Me.SignaturePropertyCollection.Count
		End Get
	End Property
	
	Public Sub Clear()
		Me.SignaturePropertyCollection.Clear()
	End Sub
	
	''' <summary>
	''' Looks the item up by index first so that it can be returned after it is removed by
	''' reference.
	''' </summary>
	Public Function Remove(ByVal index As Integer) As SignatureProperty
		Dim result As SignatureProperty
		Dim item As SignatureProperty = Me.SignaturePropertyCollection(index)
		result = item
		Me.SignaturePropertyCollection.Remove(item)
		Return result
	End Function
	
	''' <summary>
	''' CType throws InvalidCastException when obj is neither Nothing nor a SignatureProperty.
	''' </summary>
	Public Sub Remove(ByVal obj As Object)
		Me.SignaturePropertyCollection.Remove(CType(obj, SignatureProperty))
	End Sub
	
	<XmlIgnore()> _
	Public Property Id() As String
		Get
			Return Obj_Id
		End Get
		Set(ByVal value As String)
			Obj_Id = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property SignaturePropertyCollection() As SignaturePropertyCollection
		Get
			If Obj_SignaturePropertyCollection Is Nothing Then Obj_SignaturePropertyCollection = New SignaturePropertyCollection()
			Return Obj_SignaturePropertyCollection
		End Get
		Set(ByVal value As SignaturePropertyCollection)
			Obj_SignaturePropertyCollection = value
		End Set
	End Property
	
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Adds one compliant SignatureProperty when the list is empty, and otherwise makes each
	''' existing one compliant; the Id is left as it is.
	''' </summary>
	Public Sub MakeSchemaCompliant()
		
		Dim SignaturePropertyObj As SignatureProperty
		
		If (Me.SignaturePropertyCollection.Count = 0) Then
			SignaturePropertyObj = Me.SignaturePropertyCollection.Add
			SignaturePropertyObj.MakeSchemaCompliant()
		Else
			For Each obj As SignatureProperty in Me.SignaturePropertyCollection
				obj.MakeSchemaCompliant()
			Next
		End If
		
	End Sub
	
End Class

''' <summary>
''' Maps Transforms as a list of Transform elements, with the same forwarding list members as
''' SignaturePropertiesType and no attributes of its own.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="TransformsType", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
<EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class TransformsType
	
	<XmlElement(Type:=GetType(Transform), ElementName:="Transform", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_TransformCollection As TransformCollection
	
	<System.Runtime.InteropServices.DispId(-4)> _
	Public Function GetEnumerator() As IEnumerator
		Return Me.TransformCollection.GetEnumerator()
	End Function
	
	Public Function Add(ByVal obj As Transform) As Transform
		Return Me.TransformCollection.Add(obj)
	End Function
	
	<XmlIgnore()> _
	Default Public ReadOnly Property Item(ByVal index As Integer) As Transform
		Get
			Return Me.TransformCollection(index)
		End Get
	End Property
	
	<XmlIgnore()> _
	Public ReadOnly Property Count() As Integer
		Get
			Return Me.TransformCollection.Count
		End Get
	End Property
	
	Public Sub Clear()
		Me.TransformCollection.Clear()
	End Sub
	
	Public Function Remove(ByVal index As Integer) As Transform
		Dim result As Transform
		Dim item As Transform = Me.TransformCollection(index)
		result = item
		Me.TransformCollection.Remove(item)
		Return result
	End Function
	
	''' <summary>
	''' CType throws InvalidCastException when obj is neither Nothing nor a Transform.
	''' </summary>
	Public Sub Remove(ByVal obj As Object)
		Me.TransformCollection.Remove(CType(obj, Transform))
	End Sub
	
	<XmlIgnore()> _
	Public Property TransformCollection() As TransformCollection
		Get
			If Obj_TransformCollection Is Nothing Then Obj_TransformCollection = New TransformCollection()
			Return Obj_TransformCollection
		End Get
		Set(ByVal value As TransformCollection)
			Obj_TransformCollection = value
		End Set
	End Property
	
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Guarantees at least one Transform: an empty list gains one compliant Transform, and
	''' otherwise each Transform already present is made compliant.
	''' </summary>
	Public Sub MakeSchemaCompliant()
		
		Dim TransformObj As Transform
		
		If (Me.TransformCollection.Count = 0) Then
			TransformObj = Me.TransformCollection.Add
			TransformObj.MakeSchemaCompliant()
		Else
			For Each obj As Transform in Me.TransformCollection
				obj.MakeSchemaCompliant()
			Next
		End If
		
	End Sub
	
End Class

''' <summary>
''' Maps PGPData with a key ID and a key packet held as raw bytes, plus any further unmapped child
''' elements.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="PGPDataType", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
<EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class PGPDataType
	
	''' <summary>
	''' With the base64Binary data type, the serializer writes the byte array as Base64 text and
	''' decodes it on reading; a Nothing array writes no PGPKeyID element.
	''' </summary>
	<XmlElement(ElementName:="PGPKeyID", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_PGPKeyID As Byte()
	
	<XmlElement(ElementName:="PGPKeyPacket", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_PGPKeyPacket As Byte()
	
	''' <summary>
	''' An array, so it can hold every unmapped child element found when reading, not only one.
	''' </summary>
	<XmlAnyElement()> _
	Public Any As System.Xml.XmlElement()
	
	''' <summary>
	''' Marked XmlIgnore, so this field and Any2 never reach the XML and carry values only in
	''' memory.
	''' </summary>
	<XmlIgnore()> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_PGPKeyPacket2 As Byte()
	
	<XmlIgnore()> _
	Public Any2 As System.Xml.XmlElement()
	
	<XmlIgnore()> _
	Public Property PGPKeyID() As Byte()
		Get
			Return Obj_PGPKeyID
		End Get
		Set(ByVal value As Byte())
			Obj_PGPKeyID = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property PGPKeyPacket() As Byte()
		Get
			Return Obj_PGPKeyPacket
		End Get
		Set(ByVal value As Byte())
			Obj_PGPKeyPacket = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property PGPKeyPacket2() As Byte()
		Get
			Return Obj_PGPKeyPacket2
		End Get
		Set(ByVal value As Byte())
			Obj_PGPKeyPacket2 = value
		End Set
	End Property
	
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Has no body, so calling it leaves the PGP fields as they are, including any Nothing arrays.
	''' </summary>
	Public Sub MakeSchemaCompliant()
		
	End Sub
	
End Class

''' <summary>
''' Maps an X509 issuer name paired with a certificate serial number.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="X509IssuerSerialType", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
<EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class X509IssuerSerialType
	
	<XmlElement(ElementName:="X509IssuerName", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_X509IssuerName As String
	
	''' <summary>
	''' The XML integer type is held as a String, which the serializer uses for xs:integer, so
	''' serial numbers of any length fit without overflow; nothing here checks that the text is
	''' numeric.
	''' </summary>
	<XmlElement(ElementName:="X509SerialNumber", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="integer", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_X509SerialNumber As String
	
	<XmlIgnore()> _
	Public Property X509IssuerName() As String
		Get
			Return Obj_X509IssuerName
		End Get
		Set(ByVal value As String)
			Obj_X509IssuerName = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property X509SerialNumber() As String
		Get
			Return Obj_X509SerialNumber
		End Get
		Set(ByVal value As String)
			Obj_X509SerialNumber = value
		End Set
	End Property
	
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Has no body, so a Nothing issuer name or serial number stays Nothing and is left out of the
	''' output.
	''' </summary>
	Public Sub MakeSchemaCompliant()
		
	End Sub
	
End Class

''' <summary>
''' Maps RetrievalMethod: URI and Type attributes of type anyURI, plus an optional Transforms child.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="RetrievalMethodType", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
<EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class RetrievalMethodType
	
	<XmlAttribute(AttributeName:="URI", Form:=XmlSchemaForm.Unqualified, DataType:="anyURI", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_URI As String
	
	<XmlAttribute(AttributeName:="Type", Form:=XmlSchemaForm.Unqualified, DataType:="anyURI", Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_Type As String
	
	<XmlElement(Type:=GetType(Transforms), ElementName:="Transforms", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
	<EditorBrowsable(EditorBrowsableState.Advanced)> _
	Public Obj_Transforms As Transforms
	
	<XmlIgnore()> _
	Public Property URI() As String
		Get
			Return Obj_URI
		End Get
		Set(ByVal value As String)
			Obj_URI = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Type() As String
		Get
			Return Obj_Type
		End Get
		Set(ByVal value As String)
			Obj_Type = value
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Transforms() As Transforms
		Get
			' Created lazily like the collections. Reading Transforms before serializing therefore
			' makes the serializer write a Transforms element, even if it holds no Transform.
			If Obj_Transforms Is Nothing Then Obj_Transforms = New Transforms()
			Return Obj_Transforms
		End Get
		Set(ByVal value As Transforms)
			Obj_Transforms = value
		End Set
	End Property
	
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Does not descend into Transforms, so any Transforms child here gets no placeholder Transform
	''' from this method.
	''' </summary>
	Public Sub MakeSchemaCompliant()
		
	End Sub
	
End Class

End Namespace
