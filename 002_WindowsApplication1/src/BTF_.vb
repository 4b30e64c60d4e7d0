' Maps several XML schema complex types from the H003 and S001 namespaces onto classes that
' System.Xml.Serialization.XmlSerializer can read and write. Each schema element or attribute is
' stored in a public Obj_ field that carries the serializer attributes. A same-named property
' marked XmlIgnore gives code access without adding a second copy to the XML. Optional value-typed
' items pair their field with an Obj_...Specified flag that the property setter raises, so the
' serializer writes them only after code has assigned them. Several getters create an empty object
' or collection on first read, which leaves the member non-null from then on and so present in
' later output. AttributedAccountType gathers the five simple-content account and bank classes at
' the end of the file, each of which writes its Value as element text next to optional attributes.
Imports System.Xml.Serialization

'<xsd:complexType name="HVDResponseOrderDataType">
'<xsd:sequence>
'<xsd:element name="DataDigest" type="DataDigestType"/>
'<xsd:element name="DisplayFile" type="xsd:base64Binary"/>
'<xsd:element name="OrderDataAvailable" type="xsd:boolean" minOccurs="0"/>
'<xsd:element name="OrderDataSize" type="xsd:positiveInteger" minOccurs="0"/>
'<xsd:element name="OrderDetailsAvailable" type="xsd:boolean" minOccurs="0"/>
'<xsd:element name="BankSignature" type="ds:SignatureType" minOccurs="0"/>
'<xsd:element name="SignerInfo" type="SignerInfoType" minOccurs="0" maxOccurs="unbounded"/>
'<xsd:any namespace="##other" minOccurs="0" maxOccurs="unbounded"/>
'</xsd:sequence>
'</xsd:complexType>

<Serializable(), _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVDResponseOrderDataType", _
Namespace:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HVDResponseOrderDataType

 ''' <summary>
 ''' Holds the HVD response order data. The Obj_ fields are declared in the order of the schema
 ''' sequence shown above, so new fields should keep that order. IsNullable False means that a field
 ''' left as Nothing is omitted from the output rather than written as an xsi:nil element.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataDigestType), ElementName:="DataDigest", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_DataDigest As DataDigestType
 ''' <summary>
 ''' XmlIgnore keeps this property out of the XML so that only Obj_DataDigest is serialized. Without
 ''' it, the same data would appear twice.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property DataDigest() As DataDigestType
  Get
   ' The first read while the field is Nothing creates an empty DataDigestType, so callers can
   ' fill in sub-values without a null check. After any read the field is non-null, so a
   ' DataDigest element is written even if nothing inside it was set.
   If Obj_DataDigest Is Nothing Then
    Obj_DataDigest = New DataDigestType()
   End If
   Return Obj_DataDigest
  End Get
  Set(ByVal Value As DataDigestType)
   ' Assigning Nothing here clears the digest, but the next read of the getter creates a fresh
   ' empty one again.
   Obj_DataDigest = Value
  End Set
 End Property

 ''' <summary>
 ''' DataType base64Binary makes the serializer write the byte array as base64 text and decode that
 ''' text back into bytes when reading. A Nothing array drops the element.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="DisplayFile", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_DisplayFile As Byte()
 ''' <summary>
 ''' The getter and setter pass the same array instance through, so changes a caller makes to the
 ''' returned bytes are seen by this object and by the next serialization.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property DisplayFile() As Byte()
  Get
   Return Obj_DisplayFile
  End Get
  Set(ByVal Value As Byte())
   Obj_DisplayFile = Value
  End Set
 End Property

 ''' <summary>
 ''' Boolean is a value type and can never be Nothing. Without the companion flag below, the
 ''' serializer would always emit OrderDataAvailable, even though the schema marks it optional.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderDataAvailable", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderDataAvailable As Boolean
 ''' <summary>
 ''' Follows the serializer's convention of the member name plus Specified for
 ''' Obj_OrderDataAvailable. While this flag is False the element is not written, and when reading,
 ''' the serializer sets it True if the element was present. XmlIgnore keeps the flag itself out of
 ''' the XML.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderDataAvailableSpecified As Boolean
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property OrderDataAvailable() As Boolean
  Get
   Return Obj_OrderDataAvailable
  End Get
  Set(ByVal Value As Boolean)
   Obj_OrderDataAvailable = Value
   ' Raising the flag here is what gets an assigned value into the XML. Writing
   ' Obj_OrderDataAvailable directly skips this, and the value is not sent unless the flag is also
   ' set. Assigning False still counts as specified, so the element is then written as false.
   Obj_OrderDataAvailableSpecified = True
  End Set
 End Property


 ''' <summary>
 ''' XmlSerializer has no numeric .NET mapping for positiveInteger, so the value is kept as a String
 ''' such as "1024" and passed through as element text. A Nothing value omits the optional element.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderDataSize", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="positiveInteger", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderDataSize As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property OrderDataSize() As String
  Get
   Return Obj_OrderDataSize
  End Get
  Set(ByVal Value As String)
   Obj_OrderDataSize = Value
  End Set
 End Property

 ''' <summary>
 ''' Same value-type pattern as OrderDataAvailable. The Obj_OrderDetailsAvailableSpecified flag
 ''' below decides whether this element appears at all.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderDetailsAvailable", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderDetailsAvailable As Boolean
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderDetailsAvailableSpecified As Boolean
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property OrderDetailsAvailable() As Boolean
  Get
   Return Obj_OrderDetailsAvailable
  End Get
  Set(ByVal Value As Boolean)
   Obj_OrderDetailsAvailable = Value
   ' Any assignment, True or False, marks the element for output. Nothing in this class resets the
   ' flag to False.
   Obj_OrderDetailsAvailableSpecified = True
  End Set
 End Property

 ''' <summary>
 ''' Held as a plain String. A Nothing value leaves the optional BankSignature element out, and a
 ''' non-Nothing value is written as that element's text.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="BankSignature", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_BankSignature As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property BankSignature() As String
  Get
   Return Obj_BankSignature
  End Get
  Set(ByVal Value As String)
   Obj_BankSignature = Value
  End Set
 End Property

 ''' <summary>
 ''' Type names the item class, so each entry in the collection is written as its own SignerInfo
 ''' element directly under the parent, with no wrapper element. An empty collection therefore
 ''' produces no SignerInfo elements, which fits minOccurs 0.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(SignerInfoType), ElementName:="SignerInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_SignerInfoCollection As SignerInfoTypeCollection
 ''' <summary>
 ''' The lazy getter lets code add signer entries straight away without creating the collection
 ''' first.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property SignerInfoCollection() As SignerInfoTypeCollection
  Get
   If Obj_SignerInfoCollection Is Nothing Then
    Obj_SignerInfoCollection = New SignerInfoTypeCollection()
   End If
   Return Obj_SignerInfoCollection
  End Get
  Set(ByVal Value As SignerInfoTypeCollection)
   ' Assigning Nothing resets the list, and the next read of the getter builds a new empty
   ' collection.
   Obj_SignerInfoCollection = Value
  End Set
 End Property


 ' Pas typé : any
 <System.Xml.Serialization.XmlAnyElementAttribute()> _
 Public [Any]() As System.Xml.XmlElement

End Class

' <xsd:complexType name="HVUResponseOrderDataType">
'<xsd:sequence>
'<xsd:element name="OrderDetails" type="HVUOrderDetailsType" minOccurs="0" maxOccurs="unbounded"/>
'<xsd:any namespace="##other" minOccurs="0" maxOccurs="unbounded"/>
'</xsd:sequence>
'</xsd:complexType>
<Serializable(), _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVUResponseOrderDataType", _
    Namespace:="http://www.ebics.org/H003"), _
    System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
   Public Class HVUResponseOrderDataType

 ''' <summary>
 ''' Holds the HVU response order data: a repeated OrderDetails list plus any foreign elements. Each
 ''' entry in the collection is written as one OrderDetails element with no wrapper element around
 ''' the list.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(HVUOrderDetailsType), ElementName:="OrderDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderDetailsCollection As HVUOrderDetailsTypeCollection
 ''' <summary>
 ''' Reading this property never returns Nothing. A collection that is untouched or empty writes no
 ''' OrderDetails elements.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property OrderDetailsCollection() As HVUOrderDetailsTypeCollection
  Get
   If Obj_OrderDetailsCollection Is Nothing Then
    Obj_OrderDetailsCollection = New HVUOrderDetailsTypeCollection()
   End If
   Return Obj_OrderDetailsCollection
  End Get
  Set(ByVal Value As HVUOrderDetailsTypeCollection)
   Obj_OrderDetailsCollection = Value
  End Set
 End Property

 ' Pas typé : any
 <System.Xml.Serialization.XmlAnyElementAttribute()> _
 Public [Any]() As System.Xml.XmlElement
End Class

'<xsd:complexType name="SignaturePubKeyInfoType">
' <xsd:complexContent>
'  <xsd:extension base="PubKeyInfoType2">
'   <xsd:sequence>
'    <xsd:element name="SignatureVersion" type="xsd:token"/>
'   </xsd:sequence>
'  </xsd:extension>
' </xsd:complexContent>
'</xsd:complexType>
<Serializable(), _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="SignaturePubKeyInfoType", _
Namespace:="http://www.ebics.org/S001"), _
 System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
Public Class SignaturePubKeyInfoType
 Inherits PubKeyInfoType2

 ''' <summary>
 ''' Extends PubKeyInfoType2 with one element in the S001 namespace, unlike the H003 types elsewhere
 ''' in this file. XmlSerializer writes inherited members before the ones declared in the derived
 ''' class. This produces the base content followed by SignatureVersion, as the extension requires.
 ''' DataType token marks the text as xsd:token.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="SignatureVersion", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/S001")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_SignatureVersion As String
 ''' <summary>
 ''' The schema lists SignatureVersion with no minOccurs 0, yet a Nothing value simply leaves the
 ''' element out. Callers therefore have to set it before serializing.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property SignatureVersion() As String
  Get
   Return Obj_SignatureVersion
  End Get
  Set(ByVal Value As String)
   Obj_SignatureVersion = Value
  End Set
 End Property

End Class

'<xsd:complexType name="EncryptionPubKeyInfoType">
' <xsd:complexContent>
'  <xsd:extension base="PubKeyInfoType">
'   <xsd:sequence>
'    <xsd:element name="EncryptionVersion" type="xsd:token"/>
'   </xsd:sequence>
'  </xsd:extension>
' </xsd:complexContent>
'</xsd:complexType>
<Serializable(), _
        System.Xml.Serialization.XmlTypeAttribute(TypeName:="EncryptionPubKeyInfoType", _
        Namespace:="http://www.ebics.org/H003"), _
         System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
Public Class EncryptionPubKeyInfoType
 Inherits PubKeyInfoType

 ''' <summary>
 ''' Adds EncryptionVersion after the inherited PubKeyInfoType content, using the same base-first
 ''' ordering as SignaturePubKeyInfoType, but in the H003 namespace and on a different base class.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="EncryptionVersion", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_EncryptionVersion As String
 ''' <summary>
 ''' Required by the schema, but a Nothing value drops the element from the output, so it must be
 ''' assigned before serializing.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property EncryptionVersion() As String
  Get
   Return Obj_EncryptionVersion
  End Get
  Set(ByVal Value As String)
   Obj_EncryptionVersion = Value
  End Set
 End Property

End Class

'   '  <xsd:complexType name="NoPubKeyDigestsReqOrderDetailsType">
'   '     <xsd:sequence>
'   '       <xsd:element name="OrderType" type="OrderTType" />
'   '        <xsd:element name="OrderID" type="xsd:token" minOccurs="0" />
'   '       <xsd:element name="OrderAttribute" type="OrderAttributeType" minOccurs="0"/>
'   '     </xsd:sequence>
'   '   </xsd:complexType>
<Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="NoPubKeyDigestsReqOrderDetailsType", _
    Namespace:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Always)> _
Public Class NoPubKeyDigestsReqOrderDetailsType

 ''' <summary>
 ''' OrderType is the only member of NoPubKeyDigestsReqOrderDetailsType without minOccurs 0 in the
 ''' schema. The class itself is EditorBrowsable Always, so it shows in IntelliSense, while its Obj_
 ''' fields stay Advanced.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(OrderTType), ElementName:="OrderType", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderType As OrderTType
 ''' <summary>
 ''' Unlike the DataDigest getter, this getter returns the field as it is and creates nothing on
 ''' read.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property OrderType() As OrderTType
  Get
   Return Obj_OrderType
  End Get
  Set(ByVal Value As OrderTType)
   Obj_OrderType = Value
  End Set
 End Property

 ''' <summary>
 ''' OrderID is optional. As a String it needs no Specified flag, because a Nothing value already
 ''' keeps the element out.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderID As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property OrderID() As String
  Get
   Return Obj_OrderID
  End Get
  Set(ByVal Value As String)
   Obj_OrderID = Value
  End Set
 End Property

 ''' <summary>
 ''' Paired with Obj_OrderAttributeSpecified, declared below. The serializer writes OrderAttribute
 ''' only while that flag is True, whatever the field holds.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderAttribute", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderAttribute As OrderAttributeType
       <System.Xml.Serialization.XmlIgnoreAttribute()> _
       <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
       Public Obj_OrderAttributeSpecified As Boolean
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property OrderAttribute() As OrderAttributeType
  Get
   Return Obj_OrderAttribute
  End Get
  Set(ByVal Value As OrderAttributeType)
   Obj_OrderAttribute = Value
   ' Assigning through the property is how the flag becomes True. It is never cleared here, so to
   ' drop the element again, code must reset Obj_OrderAttributeSpecified itself.
   Obj_OrderAttributeSpecified = True
  End Set
 End Property
  End Class
'   <xsd:complexType name="AttributedAccountType">
'		<xsd:sequence>
'			<xsd:element name="AccountNumber" type="AccountNumber" minOccurs="0" maxOccurs="unbounded"/>
'			<xsd:element name="NationalAccountNumber" type="NationalAccountNumber" minOccurs="0" maxOccurs="unbounded"/>
'			<xsd:element name="BankCode" type="BankCode" minOccurs="0" maxOccurs="unbounded"/>
'			<xsd:element name="NationalBankCode" type="NationalBankCode" minOccurs="0" maxOccurs="unbounded"/>
'			<xsd:element name="AccountHolder" type="AccountHolder" minOccurs="0"/>
'		</xsd:sequence>
'		<xsd:attribute name="Currency" type="xsd:token" use="optional"/>
'		<xsd:attribute name="Description" type="xsd:normalizedString" use="optional"/>
'	</xsd:complexType>
'   <xsd:complexType name="AccountNumber">
'		<xsd:simpleContent>
'			<xsd:extension base="xsd:string">
'             <xsd:attribute name="Role" type="AccountNumberRoleType" use="optional" />
'             <xsd:attribute name="Description" type="xsd:normalizedString" use="optional"/>
'             <xsd:attribute name="international" type="xsd:boolean" use="optional"/>
'				</xsd:extension>
'		</xsd:simpleContent>
'	</xsd:complexType>
'	<xsd:complexType name="NationalAccountNumber">
'		<xsd:simpleContent>
'			<xsd:extension base="xsd:string">
'             <xsd:attribute name="Role" type="AccountNumberRoleType" use="optional" />
'             <xsd:attribute name="Description" type="xsd:normalizedString" use="optional"/>
'				 <xsd:attribute name="format" type="xsd:token" use="optional"/>
'				</xsd:extension>
'		</xsd:simpleContent>
'	</xsd:complexType>
'	<xsd:complexType name="BankCode">
'     <xsd:simpleContent>
'       <xsd:extension base="xsd:string">
'         <xsd:attribute name="Role" type="BankCodeRoleType" use="optional" />
'         <xsd:attribute name="Description" type="xsd:normalizedString" use="optional" />
'         <xsd:attribute name="international" type="xsd:boolean" use="optional" />
'         <xsd:attribute name="Prefix" type="xsd:token" use="optional" />
'       </xsd:extension>
'     </xsd:simpleContent>
'   </xsd:complexType>
'   <xsd:complexType name="NationalBankCode">
'     <xsd:simpleContent>
'       <xsd:extension base="xsd:string">
'         <xsd:attribute name="Role" type="BankCodeRoleType" use="optional" />
'         <xsd:attribute name="Description" type="xsd:normalizedString" use="optional" />
'         <xsd:attribute name="format" type="xsd:token" use="optional" />
'       </xsd:extension>
'     </xsd:simpleContent>
'   </xsd:complexType>
'   <xsd:complexType name="AccountHolder">
'     <xsd:simpleContent>
'       <xsd:extension base="xsd:string">
'         <xsd:attribute name="Role" type="AccountHolderRoleType" use="optional" />
'         <xsd:attribute name="Description" type="xsd:normalizedString" use="optional" />
'       </xsd:extension>
'     </xsd:simpleContent>
'   </xsd:complexType>

<Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="AttributedAccountType", _
Namespace:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AttributedAccountType

 ''' <summary>
 ''' Currency and Description are written as XML attributes of the account element, not as child
 ''' elements. As Strings, a Nothing value leaves the attribute out.
 ''' </summary>
 <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Currency As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property Currency() As String
  Get
   Return Obj_Currency
  End Get
  Set(ByVal Value As String)
   Obj_Currency = Value
  End Set
 End Property
 <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Description", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Description As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property Description() As String
  Get
   Return Obj_Description
  End Get
  Set(ByVal Value As String)
   Obj_Description = Value
  End Set
 End Property

 ''' <summary>
 ''' The four repeated lists come before AccountHolder, in the schema's sequence order. Each
 ''' AccountNumber entry is written as its own element carrying its attributes and text.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AccountNumber), ElementName:="AccountNumber", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_AccountNumberCollection As AccountNumberCollection
 ''' <summary>
 ''' Returns a collection created on first read, so a caller gets an empty list rather than Nothing.
 ''' An empty list writes no AccountNumber elements.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property AccountNumberCollection() As AccountNumberCollection
  Get
   If Obj_AccountNumberCollection Is Nothing Then
    Obj_AccountNumberCollection = New AccountNumberCollection()
   End If
   Return Obj_AccountNumberCollection
  End Get
  Set(ByVal Value As AccountNumberCollection)
   Obj_AccountNumberCollection = Value
  End Set
 End Property

 ''' <summary>
 ''' Same flat, repeated-element mapping as AccountNumberCollection, with NationalAccountNumber as
 ''' the item type.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(NationalAccountNumber), ElementName:="NationalAccountNumber", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_NationalAccountNumberCollection As NationalAccountNumberCollection
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property NationalAccountNumberCollection() As NationalAccountNumberCollection
  Get
   If Obj_NationalAccountNumberCollection Is Nothing Then
    Obj_NationalAccountNumberCollection = New NationalAccountNumberCollection()
   End If
   Return Obj_NationalAccountNumberCollection
  End Get
  Set(ByVal Value As NationalAccountNumberCollection)
   Obj_NationalAccountNumberCollection = Value
  End Set
 End Property

 ''' <summary>
 ''' Each BankCode entry becomes one BankCode element, written after all NationalAccountNumber
 ''' elements.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BankCode), ElementName:="BankCode", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_BankCodeCollection As BankCodeCollection
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property BankCodeCollection() As BankCodeCollection
  Get
   If Obj_BankCodeCollection Is Nothing Then
    Obj_BankCodeCollection = New BankCodeCollection()
   End If
   Return Obj_BankCodeCollection
  End Get
  Set(ByVal Value As BankCodeCollection)
   Obj_BankCodeCollection = Value
  End Set
 End Property

 ''' <summary>
 ''' Last of the repeated lists. Its entries are written just before the single AccountHolder
 ''' element.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(NationalBankCode), ElementName:="NationalBankCode", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
       <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_NationalBankCodeCollection As NationalBankCodeCollection
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property NationalBankCodeCollection() As NationalBankCodeCollection
  Get
   If Obj_NationalBankCodeCollection Is Nothing Then
    Obj_NationalBankCodeCollection = New NationalBankCodeCollection()
   End If
   Return Obj_NationalBankCodeCollection
  End Get
  Set(ByVal Value As NationalBankCodeCollection)
   Obj_NationalBankCodeCollection = Value
  End Set
       End Property

 ''' <summary>
 ''' AccountHolder is a single optional element, not a list, so it has no collection wrapper.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AccountHolder), ElementName:="AccountHolder", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_AccountHolder As AccountHolder
 ''' <summary>
 ''' Because this getter creates an empty AccountHolder on first read, even reading the property to
 ''' test it makes an AccountHolder element appear in later output. That element has empty text and
 ''' no Role attribute, since Obj_RoleSpecified is still False.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property AccountHolder() As AccountHolder
  Get
   If Obj_AccountHolder Is Nothing Then
    Obj_AccountHolder = New AccountHolder()
   End If
   Return Obj_AccountHolder
  End Get
  Set(ByVal Value As AccountHolder)
   Obj_AccountHolder = Value
  End Set
 End Property


End Class
#Region "2"
''' <summary>
''' The region holds the simple-content classes used by AttributedAccountType. Each one keeps the
''' element text in Obj_Value, marked XmlText, and its qualifiers as optional attributes.
''' AccountNumber has two Specified-guarded attributes, Role and international.
''' </summary>
<Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountNumber", _
        Namespace:="http://www.ebics.org/H003")> _
    Public Class AccountNumber

 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Role", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Namespace:="http://www.ebics.org/H003")> _
       <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
           Public Obj_Role As AccountNumberRoleType
 ''' <summary>
 ''' Keeps Role out of the XML until the Role setter runs, so an account number with no role
 ''' assigned carries no Role attribute.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> Public Obj_RoleSpecified As Boolean
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property Role() As AccountNumberRoleType
  Get
   Return Obj_Role
  End Get
  Set(ByVal Value As AccountNumberRoleType)
   Obj_Role = Value
   Obj_RoleSpecified = True
  End Set
 End Property

 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Description", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Description As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property Description() As String
  Get
   Return Obj_Description
  End Get
  Set(ByVal Value As String)
   Obj_Description = Value
  End Set
 End Property

 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="international", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003")> _
       <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
           Public Obj_international As Boolean
 ''' <summary>
 ''' Same pattern for international. Before any assignment the attribute is absent. After setting
 ''' international to False, it is written as international="false".
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> Public Obj_internationalSpecified As Boolean
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property international() As Boolean
  Get
   Return Obj_international
  End Get
  Set(ByVal Value As Boolean)
   Obj_international = Value
   Obj_internationalSpecified = True
  End Set
       End Property

 ''' <summary>
 ''' XmlText makes Obj_Value the element's character content. For example, with Value "12345" and no
 ''' attribute set, the output is just an AccountNumber element whose text is 12345.
 ''' </summary>
 <System.Xml.Serialization.XmlTextAttribute(DataType:="string")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Value As String
 ''' <summary>
 ''' Inside the setter, Value refers to the parameter and not to this property, because the
 ''' parameter name shadows the property name.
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


<Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="NationalAccountNumber", _
        Namespace:="http://www.ebics.org/H003")> _
    Public Class NationalAccountNumber

 ''' <summary>
 ''' Uses the same role type as AccountNumber but has no international flag. It carries a free-text
 ''' format attribute instead.
 ''' </summary>
 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Role", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
           Public Obj_Role As AccountNumberRoleType
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property Role() As AccountNumberRoleType
  Get
   Return Obj_Role
  End Get
  Set(ByVal Value As AccountNumberRoleType)
   Obj_Role = Value
   Obj_RoleSpecified = True
  End Set
 End Property
       ''' <summary>
       ''' Declared after the property that sets it. The position does not matter, because the
       ''' serializer finds the flag by name and ignores it as content.
       ''' </summary>
       <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> Public Obj_RoleSpecified As Boolean
 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Description", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Description As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property Description() As String
  Get
   Return Obj_Description
  End Get
  Set(ByVal Value As String)
   Obj_Description = Value
  End Set
 End Property

 ''' <summary>
 ''' format is a plain String attribute. Nothing leaves it out, so no Specified flag is needed.
 ''' </summary>
 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="format", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_format As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property format() As String
  Get
   Return Obj_format
  End Get
  Set(ByVal Value As String)
   Obj_format = Value
  End Set
 End Property

 ''' <summary>
 ''' Character content of NationalAccountNumber, written directly inside the element with no child
 ''' element.
 ''' </summary>
 <System.Xml.Serialization.XmlTextAttribute(DataType:="string")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Value As String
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
''' Uses BankCodeRoleType for Role and adds a Prefix attribute. Otherwise it mirrors AccountNumber,
''' including the Specified flags for Role and international.
''' </summary>
<Serializable(), _
        System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankCode", _
        Namespace:="http://www.ebics.org/H003")> _
        Public Class BankCode

 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Role", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
           Public Obj_Role As BankCodeRoleType
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property Role() As BankCodeRoleType
  Get
   Return Obj_Role
  End Get
  Set(ByVal Value As BankCodeRoleType)
   Obj_Role = Value
   ' Raises the Obj_RoleSpecified flag declared just below, so the Role attribute is emitted.
   Obj_RoleSpecified = True
  End Set
 End Property
       <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> Public Obj_RoleSpecified As Boolean

 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Description", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Description As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property Description() As String
  Get
   Return Obj_Description
  End Get
  Set(ByVal Value As String)
   Obj_Description = Value
  End Set
 End Property

 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="international", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_international As Boolean
 ''' <summary>
 ''' Until the international setter runs, this stays False and the international attribute is
 ''' omitted, whatever Obj_international holds.
 ''' </summary>
 <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> Public Obj_internationalSpecified As Boolean
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property international() As Boolean
  Get
   Return Obj_international
  End Get
  Set(ByVal Value As Boolean)
   Obj_international = Value
   Obj_internationalSpecified = True
  End Set
       End Property

 ''' <summary>
 ''' Prefix is optional text. Leaving it as Nothing keeps the attribute out.
 ''' </summary>
 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Prefix", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Prefix As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property Prefix() As String
  Get
   Return Obj_Prefix
  End Get
  Set(ByVal Value As String)
   Obj_Prefix = Value
  End Set
 End Property


 ''' <summary>
 ''' Text content of the BankCode element, next to whichever attributes are set.
 ''' </summary>
 <System.Xml.Serialization.XmlTextAttribute(DataType:="string")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Value As String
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
''' Mirrors NationalAccountNumber, but uses BankCodeRoleType for Role.
''' </summary>
<Serializable(), _
        System.Xml.Serialization.XmlTypeAttribute(TypeName:="NationalBankCode", _
        Namespace:="http://www.ebics.org/H003")> _
        Public Class NationalBankCode

 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Role", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
           Public Obj_Role As BankCodeRoleType
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property Role() As BankCodeRoleType
  Get
   Return Obj_Role
  End Get
  Set(ByVal Value As BankCodeRoleType)
   Obj_Role = Value
   ' The flag is only ever raised here. A fresh instance writes no Role attribute.
   Obj_RoleSpecified = True
  End Set
 End Property
       <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> Public Obj_RoleSpecified As Boolean
 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Description", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Description As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property Description() As String
  Get
   Return Obj_Description
  End Get
  Set(ByVal Value As String)
   Obj_Description = Value
  End Set
 End Property
 ''' <summary>
 ''' Optional format token. A Nothing value omits the attribute.
 ''' </summary>
 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="format", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_format As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property format() As String
  Get
   Return Obj_format
  End Get
  Set(ByVal Value As String)
   Obj_format = Value
  End Set
 End Property

 ''' <summary>
 ''' Element text for NationalBankCode.
 ''' </summary>
 <System.Xml.Serialization.XmlTextAttribute(DataType:="string")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Value As String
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
''' Holds the holder name as element text with optional Role and Description attributes. This is the
''' type that AttributedAccountType's AccountHolder getter creates on first read.
''' </summary>
<Serializable(), _
        System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountHolder", _
        Namespace:="http://www.ebics.org/H003")> _
        Public Class AccountHolder

 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Role", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
           Public Obj_Role As AccountHolderRoleType
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property Role() As AccountHolderRoleType
  Get
   Return Obj_Role
  End Get
  Set(ByVal Value As AccountHolderRoleType)
   Obj_Role = Value
   ' Only after this assignment does Role appear in the output. An AccountHolder built by the lazy
   ' getter has no Role until this setter is called.
   Obj_RoleSpecified = True
  End Set
 End Property
       <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> Public Obj_RoleSpecified As Boolean
 <System.Xml.Serialization.XmlAttributeAttribute(attributeName:="Description", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Description As String
 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property Description() As String
  Get
   Return Obj_Description
  End Get
  Set(ByVal Value As String)
   Obj_Description = Value
  End Set
 End Property

 ''' <summary>
 ''' With nothing set, this class serializes to an empty element, which is exactly what an
 ''' untouched, lazily created holder produces.
 ''' </summary>
 <System.Xml.Serialization.XmlTextAttribute(DataType:="string")> _
 <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_Value As String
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
#End Region
