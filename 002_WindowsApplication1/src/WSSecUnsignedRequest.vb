' Declares classes that XmlSerializer maps to parts of an unsigned request header, its order data,
' and pieces of an XML digital signature. Each class keeps its data in public Obj_ fields that
' carry the serializer attributes. Each class also exposes same-named properties marked XmlIgnore,
' so every value is read and written only once, through its field. Getters of object-typed
' properties create an empty child on first read and store it, so merely reading such a property
' is enough to make that element appear in the output. Value-type fields that may be absent are
' paired with a Boolean ending in Specified, which the property setter turns on and the serializer
' consults. The Any fields collect child elements the classes do not model when reading, and write
' them back out.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

''' <summary>
''' Maps the signature element of the XML-signature namespace. The child fields below are what gets
''' serialized; the properties further down only wrap them.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="SignatureType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class SignatureType

	''' <summary>
	''' Written as an unqualified Id attribute; while the field is Nothing the attribute is left out
	''' of the output.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Id As String

	''' <summary>
	''' IsNullable is False, so a Nothing field is simply omitted. Because the SignedInfo property
	''' never returns Nothing, any code that reads it leaves a non-null field behind, and the
	''' element is then written even if nothing in it was filled.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(SignedInfo), ElementName:="SignedInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_SignedInfo As SignedInfo

	''' <summary>
	''' Same rule as SignedInfo: omitted while Nothing, but created and kept by the first read of
	''' its property.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(SignatureValue), ElementName:="SignatureValue", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_SignatureValue As SignatureValue

	''' <summary>
	''' Omitted while Nothing; reading the KeyInfo property creates it, so to test for presence
	''' without side effects check this field directly.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(KeyInfo), ElementName:="KeyInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_KeyInfo As KeyInfo

	''' <summary>
	''' Typed to the Object element; like the other child fields it stays Nothing, and so is absent
	''' from output, until something assigns it or reads the property.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType([Object]), ElementName:="Object", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_ObjectCollection As ObjectCollection


	''' <summary>
	''' Plain pass-through with no lazy creation: a string can stay Nothing, and then the attribute
	''' is just left out.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Id() As String
		Get
			Return Obj_Id
		End Get
		Set(ByVal Value As String)
			Obj_Id = Value
		End Set
	End Property


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property SignedInfo() As SignedInfo
		Get
			' Lazy creation lets callers write chained assignments into SignedInfo without
			' building the child first. The side effect is that a read alone makes the field
			' non-null, so the element is serialized even when empty.
			If (Obj_SignedInfo Is Nothing) Then
				Obj_SignedInfo = New SignedInfo()
			End If
			Return Obj_SignedInfo
		End Get
		Set(ByVal Value As SignedInfo)
			' Assigning Nothing removes the element from output again, but the next read of the
			' getter recreates an empty one.
			Obj_SignedInfo = Value
		End Set
	End Property


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property SignatureValue() As SignatureValue
		Get
			' Same lazy rule as SignedInfo; look at Obj_SignatureValue instead of this property
			' when only asking whether a value exists.
			If (Obj_SignatureValue Is Nothing) Then
				Obj_SignatureValue = New SignatureValue()
			End If
			Return Obj_SignatureValue
		End Get
		Set(ByVal Value As SignatureValue)
			Obj_SignatureValue = Value
		End Set
	End Property


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property KeyInfo() As KeyInfo
		Get
			' Creates and stores an empty KeyInfo on first read, which from then on is part of the
			' serialized signature.
			If (Obj_KeyInfo Is Nothing) Then
				Obj_KeyInfo = New KeyInfo()
			End If
			Return Obj_KeyInfo
		End Get
		Set(ByVal Value As KeyInfo)
			Obj_KeyInfo = Value
		End Set
	End Property


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property ObjectCollection() As ObjectCollection
		Get
			' Creates the collection on first read so callers can add items without a null check;
			' the stored instance is reused afterwards.
			If (Obj_ObjectCollection Is Nothing) Then
				Obj_ObjectCollection = New ObjectCollection()
			End If
			Return Obj_ObjectCollection
		End Get
		Set(ByVal Value As ObjectCollection)
			Obj_ObjectCollection = Value
		End Set
	End Property

End Class


''' <summary>
''' Holds the order-type text for this parameter set; any further child elements that the class does
''' not model are captured in Any on reading.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVUOrderParamsType", Namespace:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HVUOrderParamsType

	''' <summary>
	''' Kept as one string with no parsing or splitting; whatever text the caller sets is written as
	''' the element content, and Nothing omits the element.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderTypes", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_OrderTypes As String

	' Attention: not performed deserialization of xsd structure
	<System.Xml.Serialization.XmlAnyElementAttribute()> _
	Public Any() As XmlElement

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property OrderTypes() As String
		Get
			Return Obj_OrderTypes
		End Get
		Set(ByVal Value As String)
			Obj_OrderTypes = Value
		End Set
	End Property

End Class


''' <summary>
''' The only class here marked EditorBrowsable Always, so it stays visible in IntelliSense while the
''' others, marked Advanced, are hidden under default editor settings.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="UnsignedRequestStaticHeaderType", Namespace:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Always)> _
Public Class UnsignedRequestStaticHeaderType

	''' <summary>
	''' Token-typed text element; while Nothing it is left out because IsNullable is False.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="HostID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_HostID As String

	''' <summary>
	''' hexBinary makes the serializer write the byte array as hex digits, two per byte: bytes 0x0A
	''' and 0xFF become the text 0AFF. Reading parses that text back into a new byte array.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="Nonce", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Nonce As Byte()

	''' <summary>
	''' DateTime is a value type and can never be Nothing, so whether the element is written at all
	''' is decided by Obj_TimestampSpecified, which the serializer pairs with this field by its
	''' name.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="Timestamp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Timestamp As DateTime

	''' <summary>
	''' Serializer convention: a Boolean named after a field plus Specified controls that field.
	''' False, the default, omits Timestamp from output, and on reading the serializer sets it True
	''' when the element is present. Writing Obj_Timestamp directly does not touch this flag, so
	''' such a value is left out unless the flag is set too.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute(), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_TimestampSpecified As Boolean

	''' <summary>
	''' Token-typed text element; Nothing leaves it out of the header.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="PartnerID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_PartnerID As String

	<System.Xml.Serialization.XmlElementAttribute(ElementName:="UserID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_UserID As String

	<System.Xml.Serialization.XmlElementAttribute(ElementName:="SystemID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_SystemID As String

	''' <summary>
	''' IsNullable is True here, unlike the other children, so a Nothing field is written as an
	''' empty Product element marked xsi:nil rather than omitted. The Product getter, however,
	''' replaces Nothing with a new instance on first read, so nil only appears if nothing reads
	''' that property before serialization.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(ProductElementType), ElementName:="Product", IsNullable:=True, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Product As ProductElementType

	''' <summary>
	''' Another lazily created child; reading the OrderDetails property is enough to make this
	''' element appear.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(UnsignedReqOrderDetailsType), ElementName:="OrderDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_OrderDetails As UnsignedReqOrderDetailsType

	''' <summary>
	''' Plain string element; Nothing omits it.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="SecurityMedium", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_SecurityMedium As String

	' Attention: not performed deserialization of xsd structure
	<System.Xml.Serialization.XmlAnyElementAttribute()> _
	Public Any() As XmlElement


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property HostID() As String
		Get
			Return Obj_HostID
		End Get
		Set(ByVal Value As String)
			Obj_HostID = Value
		End Set
	End Property

	''' <summary>
	''' Stores and returns the same array reference with no copy, so changing the array's bytes
	''' after assigning it changes what gets serialized.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Nonce() As Byte()
		Get
			Return Obj_Nonce
		End Get
		Set(ByVal Value As Byte())
			Obj_Nonce = Value
		End Set
	End Property

	''' <summary>
	''' Setting through this property, not through the field, is what marks the timestamp for
	''' output.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Timestamp() As DateTime
		Get
			Return Obj_Timestamp
		End Get
		Set(ByVal Value As DateTime)
			Obj_Timestamp = Value
			' Without this line the value would be held but never written.
			Obj_TimestampSpecified = True
		End Set
	End Property

	''' <summary>
	''' A UTC view over the same stored field: the getter converts the stored value to UTC, and the
	''' setter converts the given value to local time before storing it.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property TimestampUtc() As DateTime
		Get
			' Example in a zone at UTC+2: a stored 12:00 of Kind Local or Unspecified reads back
			' as 10:00. A stored value already of Kind Utc is returned unchanged.
			Return Obj_Timestamp.ToUniversalTime()
		End Get
		Set(ByVal Value As DateTime)
			' Example at UTC+2: assigning 10:00 of Kind Utc or Unspecified stores 12:00 local
			' time. A value already of Kind Local is stored unchanged.
			Obj_Timestamp = value.ToLocalTime()
			' Both setters raise the flag, so using either one makes the Timestamp element appear.
			Obj_TimestampSpecified = True
		End Set
	End Property


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property PartnerID() As String
		Get
			Return Obj_PartnerID
		End Get
		Set(ByVal Value As String)
			Obj_PartnerID = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property UserID() As String
		Get
			Return Obj_UserID
		End Get
		Set(ByVal Value As String)
			Obj_UserID = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property SystemID() As String
		Get
			Return Obj_SystemID
		End Get
		Set(ByVal Value As String)
			Obj_SystemID = Value
		End Set
	End Property

	''' <summary>
	''' This getter is why nil output is rare: one read guarantees a real, non-nil Product element,
	''' even if its attributes and text stay empty.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Product() As ProductElementType
		Get
			If (Obj_Product Is Nothing) Then
				Obj_Product = New ProductElementType()
			End If
			Return Obj_Product
		End Get
		Set(ByVal Value As ProductElementType)
			Obj_Product = Value
		End Set
	End Property

	''' <summary>
	''' Lazily creates the order details on first read, like the other object-typed getters.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property OrderDetails() As UnsignedReqOrderDetailsType
		Get
			If (Obj_OrderDetails Is Nothing) Then
				Obj_OrderDetails = New UnsignedReqOrderDetailsType()
			End If
			Return Obj_OrderDetails
		End Get
		Set(ByVal Value As UnsignedReqOrderDetailsType)
			Obj_OrderDetails = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property SecurityMedium() As String
		Get
			Return Obj_SecurityMedium
		End Get
		Set(ByVal Value As String)
			Obj_SecurityMedium = Value
		End Set
	End Property

End Class


''' <summary>
''' Declares no named members. Every child element met while reading goes into Any, and whatever Any
''' holds is written back, so an instance whose Any is Nothing serializes as an empty element.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="EmptyMutableHeaderType", Namespace:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class EmptyMutableHeaderType

	' Attention: not performed deserialization of xsd structure
	<System.Xml.Serialization.XmlAnyElementAttribute()> _
	Public Any() As XmlElement

End Class


''' <summary>
''' Carries three attributes and no child elements of its own.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVUSigningInfoType", Namespace:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HVUSigningInfoType

	''' <summary>
	''' Boolean attribute written as true or false, but only when Obj_readyToBeSignedSpecified is
	''' True; otherwise it is omitted whatever this field holds.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="readyToBeSigned", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_readyToBeSigned As Boolean

	''' <summary>
	''' Paired with Obj_readyToBeSigned by name. The property setter sets it; direct writes to the
	''' field do not.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute(), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_readyToBeSignedSpecified As Boolean

	''' <summary>
	''' Stored as String although the XML type is positiveInteger. This class does not check the
	''' text, so the caller must supply digits such as 2 for the output to match the declared type.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="NumSigRequired", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="positiveInteger", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_NumSigRequired As String

	''' <summary>
	''' Same arrangement for a count that may be zero. Being a string, it can be left out of the
	''' output just by holding Nothing, with no Specified flag needed.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="NumSigDone", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="nonNegativeInteger", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_NumSigDone As String


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property readyToBeSigned() As Boolean
		Get
			Return Obj_readyToBeSigned
		End Get
		Set(ByVal Value As Boolean)
			Obj_readyToBeSigned = Value
			' Raises the flag so the attribute is written. Nothing in this property clears it
			' again; to drop the attribute, set Obj_readyToBeSignedSpecified to False directly.
			Obj_readyToBeSignedSpecified = True
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property NumSigRequired() As String
		Get
			Return Obj_NumSigRequired
		End Get
		Set(ByVal Value As String)
			' No numeric check is made, so NumSigDone and NumSigRequired are not compared or kept
			' consistent by this class.
			Obj_NumSigRequired = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property NumSigDone() As String
		Get
			Return Obj_NumSigDone
		End Get
		Set(ByVal Value As String)
			Obj_NumSigDone = Value
		End Set
	End Property

End Class


''' <summary>
''' Models an element with two attributes and text content. XmlText places Obj_Value inside the
''' element as its text rather than as a child element.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProductElementType", Namespace:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ProductElementType

	''' <summary>
	''' Language-typed attribute, written exactly as given; Nothing leaves it out.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Language", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="language", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Language As String

	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="InstituteID", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_InstituteID As String

	''' <summary>
	''' Text content of the Product element itself. An instance with this left Nothing still yields
	''' a non-nil element, just with no text.
	''' </summary>
	<System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Value As String


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Language() As String
		Get
			Return Obj_Language
		End Get
		Set(ByVal Value As String)
			Obj_Language = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property InstituteID() As String
		Get
			Return Obj_InstituteID
		End Get
		Set(ByVal Value As String)
			Obj_InstituteID = Value
		End Set
	End Property

	''' <summary>
	''' Because the property is named Value, the setter's parameter Value shadows it, and the
	''' assignment goes to the field explicitly.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Value() As String
		Get
			Return Obj_Value
		End Get
		Set(ByVal Value As String)
			Obj_Value = Value
		End Set
	End Property

End Class


''' <summary>
''' Holds the certificate-related children of the XML-signature key data. The byte-array members use
''' base64Binary, so bytes 1, 2, 3 are written as AQID.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="X509DataType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class X509DataType

	''' <summary>
	''' The only object-typed child here; it is created lazily by its property, while the byte
	''' arrays stay Nothing and omitted until assigned.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(X509IssuerSerialType), ElementName:="X509IssuerSerial", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_X509IssuerSerial As X509IssuerSerialType

	''' <summary>
	''' base64Binary: the array is written as base64 text, and reading decodes the text back into a
	''' new array.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="X509SKI", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_X509SKI As Byte()

	<System.Xml.Serialization.XmlElementAttribute(ElementName:="X509SubjectName", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_X509SubjectName As String

	''' <summary>
	''' Raw certificate bytes go here unchanged; the class does no parsing or checking of them.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="X509Certificate", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_X509Certificate As Byte()

	''' <summary>
	''' Omitted while Nothing, like the other byte arrays in this class.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="X509CRL", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_X509CRL As Byte()

	' Attention: not performed deserialization of xsd structure
	<System.Xml.Serialization.XmlAnyElementAttribute()> _
	Public Any As XmlElement


	''' <summary>
	''' Creates an empty issuer-serial child on first read, which then gets serialized. Check the
	''' field instead when only testing for presence.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property X509IssuerSerial() As X509IssuerSerialType
		Get
			If (Obj_X509IssuerSerial Is Nothing) Then
				Obj_X509IssuerSerial = New X509IssuerSerialType()
			End If
			Return Obj_X509IssuerSerial
		End Get
		Set(ByVal Value As X509IssuerSerialType)
			Obj_X509IssuerSerial = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property X509SKI() As Byte()
		Get
			' Returns the stored array itself, not a copy.
			Return Obj_X509SKI
		End Get
		Set(ByVal Value As Byte())
			Obj_X509SKI = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property X509SubjectName() As String
		Get
			Return Obj_X509SubjectName
		End Get
		Set(ByVal Value As String)
			Obj_X509SubjectName = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property X509Certificate() As Byte()
		Get
			Return Obj_X509Certificate
		End Get
		Set(ByVal Value As Byte())
			Obj_X509Certificate = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property X509CRL() As Byte()
		Get
			Return Obj_X509CRL
		End Get
		Set(ByVal Value As Byte())
			Obj_X509CRL = Value
		End Set
	End Property

End Class


''' <summary>
''' One reference entry of the signed information: the URI of the referenced data, optional
''' transforms, the digest method, and the digest bytes.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReferenceType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ReferenceType

	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Id As String

	''' <summary>
	''' anyURI held as a string and written unchanged; Nothing omits the attribute.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="URI", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_URI As String

	''' <summary>
	''' Optional attribute like URI; Nothing leaves it out.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Type", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Type As String

	''' <summary>
	''' For a reference without transforms, leave this field Nothing and avoid the Transforms
	''' getter, which would create an empty element.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(Transforms), ElementName:="Transforms", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Transforms As Transforms

	<System.Xml.Serialization.XmlElementAttribute(GetType(DigestMethod), ElementName:="DigestMethod", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_DigestMethod As DigestMethod

	''' <summary>
	''' Digest bytes written as base64 text; Nothing omits the element.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="DigestValue", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_DigestValue As Byte()


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Id() As String
		Get
			Return Obj_Id
		End Get
		Set(ByVal Value As String)
			Obj_Id = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property URI() As String
		Get
			Return Obj_URI
		End Get
		Set(ByVal Value As String)
			Obj_URI = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Type() As String
		Get
			Return Obj_Type
		End Get
		Set(ByVal Value As String)
			Obj_Type = Value
		End Set
	End Property

	''' <summary>
	''' Reading Transforms creates an empty Transforms element in the output if none existed.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Transforms() As Transforms
		Get
			If (Obj_Transforms Is Nothing) Then
				Obj_Transforms = New Transforms()
			End If
			Return Obj_Transforms
		End Get
		Set(ByVal Value As Transforms)
			Obj_Transforms = Value
		End Set
	End Property

	''' <summary>
	''' Creates the DigestMethod child on first read so callers can set it in place.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property DigestMethod() As DigestMethod
		Get
			If (Obj_DigestMethod Is Nothing) Then
				Obj_DigestMethod = New DigestMethod()
			End If
			Return Obj_DigestMethod
		End Get
		Set(ByVal Value As DigestMethod)
			Obj_DigestMethod = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property DigestValue() As Byte()
		Get
			Return Obj_DigestValue
		End Get
		Set(ByVal Value As Byte())
			Obj_DigestValue = Value
		End Set
	End Property

End Class


''' <summary>
''' Element with a CountryCode attribute and token text content; both are written as given.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="FileFormatType", Namespace:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class FileFormatType

	''' <summary>
	''' Unqualified attribute; Nothing leaves it out.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="CountryCode", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_CountryCode As String

	''' <summary>
	''' Text content of the element itself, not a child element.
	''' </summary>
	<System.Xml.Serialization.XmlTextAttribute(DataType:="token"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Value As String


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property CountryCode() As String
		Get
			Return Obj_CountryCode
		End Get
		Set(ByVal Value As String)
			Obj_CountryCode = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Value() As String
		Get
			Return Obj_Value
		End Get
		Set(ByVal Value As String)
			Obj_Value = Value
		End Set
	End Property

End Class


''' <summary>
''' Wraps a collection of signature properties behind list-like members. Every one of them goes
''' through the SignaturePropertyCollection property, so the first call to any of them creates the
''' collection.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="SignaturePropertiesType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class SignaturePropertiesType

	<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_Id As String

	''' <summary>
	''' Holds the SignatureProperty items; the Id attribute above sits alongside them.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(SignatureProperty), ElementName:="SignatureProperty", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_SignaturePropertyCollection As SignaturePropertyCollection


	''' <summary>
	''' DispId -4 is the COM dispatch id for a new enumerator, which lets COM clients enumerate the
	''' object. The GetEnumerator method also lets VB For Each loop over instances directly.
	''' </summary>
	<System.Runtime.InteropServices.DispIdAttribute(-4)> _
	Public Function GetEnumerator() As System.Collections.IEnumerator
		Return DirectCast(SignaturePropertyCollection.GetEnumerator(), System.Collections.IEnumerator)
	End Function

	''' <summary>
	''' Passes the result of the collection's Add straight back to the caller.
	''' </summary>
	Public Function Add(ByVal obj As SignatureProperty) As SignatureProperty
		Return SignaturePropertyCollection.Add(obj)
	End Function

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Default Public ReadOnly Property Item(ByVal index As Integer) As SignatureProperty
		Get
			' Indexes the underlying collection directly; reading Item on a fresh instance first
			' creates an empty collection.
			Return SignaturePropertyCollection(index)
		End Get
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property Count() As Integer
		Get
			' Also creates the collection if it was Nothing, so asking for Count leaves a non-null
			' field behind.
			Return SignaturePropertyCollection.Count
		End Get
	End Property

	Public Sub Clear()
		SignaturePropertyCollection.Clear()
	End Sub

	''' <summary>
	''' Looks the item up by position, then removes it by object rather than by index, and hands the
	''' removed item back to the caller.
	''' </summary>
	Public Function Remove(ByVal index As Integer) As SignatureProperty
		Dim tmp As SignatureProperty = SignaturePropertyCollection(index)
		SignaturePropertyCollection.Remove(tmp)
		Return tmp
	End Function

	''' <summary>
	''' DirectCast throws InvalidCastException when obj is not a SignatureProperty; Nothing passes
	''' through the cast as Nothing.
	''' </summary>
	Public Sub Remove(ByVal obj As Object)
		SignaturePropertyCollection.Remove(DirectCast(obj, SignatureProperty))
	End Sub

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property Id() As String
		Get
			Return Obj_Id
		End Get
		Set(ByVal Value As String)
			Obj_Id = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property SignaturePropertyCollection() As SignaturePropertyCollection
		Get
			' Lazy creation backs every collection member above, so none of them needs its own
			' null check.
			If (Obj_SignaturePropertyCollection Is Nothing) Then
				Obj_SignaturePropertyCollection = New SignaturePropertyCollection()
			End If
			Return Obj_SignaturePropertyCollection
		End Get
		Set(ByVal Value As SignaturePropertyCollection)
			Obj_SignaturePropertyCollection = Value
		End Set
	End Property

End Class


''' <summary>
''' Order data carrying two public-key info children plus partner and user ids. Both key children
''' are created on first read by their getters.
''' </summary>
<System.Serializable, _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HIARequestOrderDataType", Namespace:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HIARequestOrderDataType

	''' <summary>
	''' Omitted while Nothing; reading the property creates and keeps an empty instance.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(AuthenticationPubKeyInfoType), ElementName:="AuthenticationPubKeyInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType

	''' <summary>
	''' Same lazy behaviour as the authentication key child.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(GetType(EncryptionPubKeyInfoType), ElementName:="EncryptionPubKeyInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_EncryptionPubKeyInfo As EncryptionPubKeyInfoType

	''' <summary>
	''' Token id written as element text; Nothing leaves the element out.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="PartnerID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_PartnerID As String

	<System.Xml.Serialization.XmlElementAttribute(ElementName:="UserID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Obj_UserID As String

	' Attention: not performed deserialization of xsd structure
	<System.Xml.Serialization.XmlAnyElementAttribute()> _
	Public Any() As XmlElement


	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
		Get
			' Creates the authentication key info on first access, so callers can fill it without
			' assigning it first.
			If (Obj_AuthenticationPubKeyInfo Is Nothing) Then
				Obj_AuthenticationPubKeyInfo = New AuthenticationPubKeyInfoType()
			End If
			Return Obj_AuthenticationPubKeyInfo
		End Get
		Set(ByVal Value As AuthenticationPubKeyInfoType)
			Obj_AuthenticationPubKeyInfo = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
		Get
			' Creates the encryption key info on first access; after that the same instance is
			' returned each time.
			If (Obj_EncryptionPubKeyInfo Is Nothing) Then
				Obj_EncryptionPubKeyInfo = New EncryptionPubKeyInfoType()
			End If
			Return Obj_EncryptionPubKeyInfo
		End Get
		Set(ByVal Value As EncryptionPubKeyInfoType)
			Obj_EncryptionPubKeyInfo = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property PartnerID() As String
		Get
			Return Obj_PartnerID
		End Get
		Set(ByVal Value As String)
			Obj_PartnerID = Value
		End Set
	End Property

	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property UserID() As String
		Get
			Return Obj_UserID
		End Get
		Set(ByVal Value As String)
			Obj_UserID = Value
		End Set
	End Property

End Class
