''' <summary>
''' Describes one order in the H003 namespace: its type, ID, data digest, availability flags, size,
''' totals, currency, first-order details, signing state, signers and originator. XmlSerializer
''' reads and writes only the public Obj_ fields; the XmlIgnore properties exist for code use. Three
''' value-typed elements have companion Specified flags, which their property setters turn on. Five
''' reference-typed children are created empty on first property read. Reading those properties
''' therefore adds elements to the output, while serializing alone does not, because the serializer
''' reads the fields directly.
''' </summary>
<System.SerializableAttribute()> _
 <System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVZOrderDetailsType", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HVZOrderDetailsType
<System.Xml.Serialization.XmlElementAttribute(GetType(OrderTType), ElementName:="OrderType", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_OrderType As OrderTType
<System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_OrderID As String
<System.Xml.Serialization.XmlElementAttribute(GetType(DataDigestType), ElementName:="DataDigest", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_DataDigest As DataDigestType
<System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderDataAvailable", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_OrderDataAvailable As Boolean
''' <summary>
''' XmlSerializer pairs this flag with Obj_OrderDataAvailable by name. The element is written only
''' while the flag is True, and reading a document sets it True when the element is present. A
''' Boolean defaults to False, so a fresh instance omits OrderDataAvailable entirely.
''' </summary>
<System.Xml.Serialization.XmlIgnoreAttribute(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_OrderDataAvailableSpecified As Boolean
''' <summary>
''' positiveInteger is carried as a String, so the class itself does no digit or range check on what
''' is stored here.
''' </summary>
<System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderDataSize", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="positiveInteger", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_OrderDataSize As String
<System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderDetailsAvailable", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_OrderDetailsAvailable As Boolean
<System.Xml.Serialization.XmlIgnoreAttribute(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_OrderDetailsAvailableSpecified As Boolean
''' <summary>
''' Like OrderDataSize, this count is held as text and is not checked against nonNegativeInteger by
''' the class.
''' </summary>
<System.Xml.Serialization.XmlElementAttribute(ElementName:="TotalOrders", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="nonNegativeInteger", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_TotalOrders As String
<System.Xml.Serialization.XmlElementAttribute(ElementName:="TotalAmount", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_TotalAmount As Decimal
''' <summary>
''' A Decimal always holds some value, so this flag is what lets TotalAmount be left out. It stays
''' False until the property setter runs or the field is set directly.
''' </summary>
<System.Xml.Serialization.XmlIgnoreAttribute(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_TotalAmountSpecified As Boolean
<System.Xml.Serialization.XmlElementAttribute(ElementName:="Currency", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_Currency As String
<System.Xml.Serialization.XmlElementAttribute(GetType(FirstOrderInfo), ElementName:="FirstOrderInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_FirstOrderInfo As FirstOrderInfo
<System.Xml.Serialization.XmlElementAttribute(GetType(HVUSigningInfoType), ElementName:="SigningInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_SigningInfo As HVUSigningInfoType
''' <summary>
''' XmlElement on a collection makes the serializer write each SignerInfoType item as its own
''' SignerInfo element directly inside the order details, with no enclosing list element. An empty
''' or Nothing collection writes no SignerInfo elements.
''' </summary>
<System.Xml.Serialization.XmlElementAttribute(GetType(SignerInfoType), ElementName:="SignerInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_SignerInfoCollection As SignerInfoTypeCollection
<System.Xml.Serialization.XmlElementAttribute(GetType(HVUOriginatorInfoType), ElementName:="OriginatorInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Obj_OriginatorInfo As HVUOriginatorInfoType

''' <summary>
''' Unmatched child elements are kept here on read and written back on write, so content the named
''' fields do not cover survives a round trip.
''' </summary>
<System.Xml.Serialization.XmlAnyElementAttribute()> _
Public Any() As System.Xml.XmlElement

<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property OrderType() As OrderTType
 Get
  Return Me.Obj_OrderType
 End Get

 Set(ByVal value As OrderTType)
  Me.Obj_OrderType = value
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property OrderID() As String
 Get
  Return Me.Obj_OrderID
 End Get

 Set(ByVal value As String)
  Me.Obj_OrderID = value
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property DataDigest() As DataDigestType
 Get
  ' Code that inspects DataDigest before the digest is known still creates it, and an empty
  ' DataDigest element is then emitted.
  If (Me.Obj_DataDigest Is Nothing) Then
   Me.Obj_DataDigest = New DataDigestType()
  End If
  Return Me.Obj_DataDigest
 End Get

 Set(ByVal value As DataDigestType)
  Me.Obj_DataDigest = value
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property OrderDataAvailable() As Boolean
 Get
  Return Me.Obj_OrderDataAvailable
 End Get

 Set(ByVal value As Boolean)
  Me.Obj_OrderDataAvailable = value
  ' Setting the value also marks it specified, so assigning False still yields a false
  ' OrderDataAvailable element. Writing Obj_OrderDataAvailable directly does not touch the flag,
  ' and the element stays omitted.
  Me.Obj_OrderDataAvailableSpecified = True
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property OrderDataSize() As String
 Get
  Return Me.Obj_OrderDataSize
 End Get

 Set(ByVal value As String)
  Me.Obj_OrderDataSize = value
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property OrderDetailsAvailable() As Boolean
 Get
  Return Me.Obj_OrderDetailsAvailable
 End Get

 Set(ByVal value As Boolean)
  Me.Obj_OrderDetailsAvailable = value
  ' Same rule as OrderDataAvailable: any assignment through the property, True or False, makes the
  ' element appear in output.
  Me.Obj_OrderDetailsAvailableSpecified = True
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property TotalOrders() As String
 Get
  Return Me.Obj_TotalOrders
 End Get

 Set(ByVal value As String)
  Me.Obj_TotalOrders = value
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property TotalAmount() As Decimal
 Get
  Return Me.Obj_TotalAmount
 End Get

 Set(ByVal value As Decimal)
  Me.Obj_TotalAmount = value
  ' For example, TotalAmount = 0D through the property writes a TotalAmount element containing 0,
  ' whereas a new, untouched instance writes none.
  Me.Obj_TotalAmountSpecified = True
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property Currency() As String
 Get
  Return Me.Obj_Currency
 End Get

 Set(ByVal value As String)
  Me.Obj_Currency = value
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property FirstOrderInfo() As FirstOrderInfo
 Get
  ' Reading FirstOrderInfo on a new instance allocates an empty FirstOrderInfo whose own fields
  ' are still Nothing, so it serializes as an empty FirstOrderInfo element.
  If (Me.Obj_FirstOrderInfo Is Nothing) Then
   Me.Obj_FirstOrderInfo = New FirstOrderInfo()
  End If
  Return Me.Obj_FirstOrderInfo
 End Get

 Set(ByVal value As FirstOrderInfo)
  Me.Obj_FirstOrderInfo = value
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property SigningInfo() As HVUSigningInfoType
 Get
  If (Me.Obj_SigningInfo Is Nothing) Then
   Me.Obj_SigningInfo = New HVUSigningInfoType()
  End If
  Return Me.Obj_SigningInfo
 End Get

 Set(ByVal value As HVUSigningInfoType)
  Me.Obj_SigningInfo = value
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property SignerInfoCollection() As SignerInfoTypeCollection
 Get
  ' Returns the live collection, not a copy, so items added through the returned object go
  ' straight into the serialized signer list.
  If (Me.Obj_SignerInfoCollection Is Nothing) Then
   Me.Obj_SignerInfoCollection = New SignerInfoTypeCollection()
  End If
  Return Me.Obj_SignerInfoCollection
 End Get

 Set(ByVal value As SignerInfoTypeCollection)
  Me.Obj_SignerInfoCollection = value
 End Set
End Property
<System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property OriginatorInfo() As HVUOriginatorInfoType
 Get
  If (Me.Obj_OriginatorInfo Is Nothing) Then
   Me.Obj_OriginatorInfo = New HVUOriginatorInfoType()
  End If
  Return Me.Obj_OriginatorInfo
 End Get

 Set(ByVal value As HVUOriginatorInfoType)
  Me.Obj_OriginatorInfo = value
 End Set
End Property
End Class
