' Maps header, key, signature and order-parameter XML elements of the H003 and S001 namespaces,
' plus a few from the XML-Signature namespace, onto classes that
' System.Xml.Serialization.XmlSerializer can read and write. In every class the public Obj_ fields
' carry the serialization attributes and are what the serializer reads and writes. Same-named
' properties marked XmlIgnore wrap those fields for calling code. Many getters create an empty
' child object on first read, so just reading such a property makes that element appear in the
' next serialized output. Fields paired with a Specified flag are written only when the flag is
' true, and the property setters set it; XmlAnyElement and XmlAnyAttribute members keep unknown
' content across a read-modify-write round trip.
Imports System.Xml
Imports System.Xml.Serialization
Imports System
Imports System.ComponentModel

#Region "Allgemeine Kopfdaten"

''' <summary>
''' Abstract base for static request headers; only derived classes can be created and serialized.
''' The XmlInclude list registers three order-detail types with the serializer, so instances of them
''' met while handling this header are accepted instead of failing as unexpected types.
''' </summary>
<Serializable(), XmlType(TypeName:="StaticHeaderBaseType", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
<XmlInclude(GetType(UnsecuredReqOrderDetailsType)), XmlInclude(GetType(UnsignedReqOrderDetailsType)), XmlInclude(GetType(NoPubKeyDigestsReqOrderDetailsType))>
Public MustInherit Class StaticHeaderBaseType
    ''' <summary>
    ''' Token-typed strings like this one are omitted from the output while they are Nothing,
    ''' because IsNullable is False.
    ''' </summary>
    <XmlElement("HostID", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_HostID As String
    ''' <summary>
    ''' Written as hexBinary, two hex digits per byte: the bytes 10 and 255 serialize as 0AFF. A
    ''' Nothing array leaves the element out.
    ''' </summary>
    <XmlElement("Nonce", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_Nonce() As Byte
    ''' <summary>
    ''' Initialised to the creation time, but the serializer writes it only while
    ''' Obj_TimestampSpecified is true, so this initial value alone never reaches the XML.
    ''' </summary>
    <XmlElement("Timestamp", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_Timestamp As Date = Date.Now
    ''' <summary>
    ''' Follows the XmlSerializer Specified naming convention for Obj_Timestamp: false suppresses
    ''' the element on output, and on input the serializer sets it to true when the element is
    ''' present. Assigning Obj_Timestamp directly does not change this flag.
    ''' </summary>
    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_TimestampSpecified As Boolean
    <XmlElement("PartnerID", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_PartnerID As String
    <XmlElement("UserID", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_UserID As String
    <XmlElement("SystemID", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_SystemID As String
    ''' <summary>
    ''' IsNullable is True here, so a Nothing field is written as an empty element marked xsi:nil
    ''' rather than being left out.
    ''' </summary>
    <XmlElement("Product", GetType(ProductElementType), IsNullable:=True, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_Product As ProductElementType
    ''' <summary>
    ''' The property does not create this lazily, so it stays Nothing, and is omitted, until a
    ''' concrete order-detail object is assigned.
    ''' </summary>
    <XmlElement("OrderDetails", GetType(OrderDetailsType), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_OrderDetails As OrderDetailsType
    <XmlElement("SecurityMedium", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_SecurityMedium As String
    ''' <summary>
    ''' Collects child elements that no declared field matches when reading, and writes them back
    ''' out when serializing, so unknown content is preserved.
    ''' </summary>
    <XmlAnyElement()> Public Any() As Xml.XmlElement

    <XmlIgnore()> Public Property HostID() As String
        Get
            Return Obj_HostID
        End Get
        Set(ByVal value As String)
            Obj_HostID = value
        End Set
    End Property
    <XmlIgnore()> Public Property Nonce() As Byte()
        Get
            Return Obj_Nonce
        End Get
        Set(ByVal value() As Byte)
            Obj_Nonce = value
        End Set
    End Property
    <XmlIgnore()> Public Property Timestamp() As Date
        Get
            Return Obj_Timestamp
        End Get
        Set(ByVal value As Date)
            Obj_Timestamp = value
            ' Without this flag the new value would be kept in memory but dropped from the XML;
            ' both assignments must stay together.
            Obj_TimestampSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' UTC view of the same stored value. The setter converts to local time before storing: on a
    ''' machine at UTC+2, setting 08:00 UTC stores 10:00 local, and the getter converts back to
    ''' 08:00. ToLocalTime treats a value whose Kind is Unspecified as UTC.
    ''' </summary>
    <XmlIgnore()> Public Property TimestampUtc() As Date
        Get
            Return Obj_Timestamp.ToUniversalTime
        End Get
        Set(ByVal value As Date)
            Obj_Timestamp = value.ToLocalTime
            Obj_TimestampSpecified = True
        End Set
    End Property
    <XmlIgnore()> Public Property PartnerID() As String
        Get
            Return Obj_PartnerID
        End Get
        Set(ByVal value As String)
            Obj_PartnerID = value
        End Set
    End Property
    <XmlIgnore()> Public Property UserID() As String
        Get
            Return Obj_UserID
        End Get
        Set(ByVal value As String)
            Obj_UserID = value
        End Set
    End Property
    <XmlIgnore()> Public Property SystemID() As String
        Get
            Return Obj_SystemID
        End Get
        Set(ByVal value As String)
            Obj_SystemID = value
        End Set
    End Property
    <XmlIgnore()> Public Property Product() As ProductElementType
        Get
            ' On a header with no product, reading this property replaces Nothing with an empty
            ' ProductElementType, which then serializes as a real element instead of the nil form.
            If Obj_Product Is Nothing Then Obj_Product = New ProductElementType
            Return Obj_Product
        End Get
        Set(ByVal value As ProductElementType)
            Obj_Product = value
        End Set
    End Property
    <XmlIgnore()> Public Property OrderDetails() As OrderDetailsType
        Get
            Return Obj_OrderDetails
        End Get
        Set(ByVal value As OrderDetailsType)
            Obj_OrderDetails = value
        End Set
    End Property
    <XmlIgnore()> Public Property SecurityMedium() As String
        Get
            Return Obj_SecurityMedium
        End Get
        Set(ByVal value As String)
            Obj_SecurityMedium = value
        End Set
    End Property
End Class
#End Region

#Region "T/A-Management"

''' <summary>
''' Holds the digest of cancelled order data; CancelledDataDigest is the only declared child, and
''' any other child read is kept in Any.
''' </summary>
<Serializable(), XmlType(TypeName:="HVSRequestOrderDataType", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class HVSRequestOrderDataType
    <XmlElement("CancelledDataDigest", GetType(DataDigestType), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_CancelledDataDigest As DataDigestType
    <XmlAnyElement()> Public Any() As Xml.XmlElement

    <XmlIgnore()> Public Property CancelledDataDigest() As DataDigestType
        Get
            ' Reading the property guarantees a non-Nothing digest and therefore a
            ' CancelledDataDigest element on output.
            If Obj_CancelledDataDigest Is Nothing Then Obj_CancelledDataDigest = New DataDigestType
            Return Obj_CancelledDataDigest
        End Get
        Set(ByVal value As DataDigestType)
            Obj_CancelledDataDigest = value
        End Set
    End Property
End Class
#End Region


#Region "Schlüsselverwaltung"

''' <summary>
''' Public key value with timestamp in the S001 namespace. PubKeyValueType2 has the same shape but
''' places its type and TimeStamp element in H003, so the two produce different XML.
''' </summary>
<Serializable(), XmlType(TypeName:="PubKeyValueType", Namespace:="http://www.ebics.org/S001"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class PubKeyValueType
    ''' <summary>
    ''' The key element belongs to the XML-Signature namespace while its sibling TimeStamp uses
    ''' S001, so one PubKeyValue element mixes namespaces.
    ''' </summary>
    <XmlElement("RSAKeyValue", GetType(RSAKeyValue), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_RSAKeyValue As RSAKeyValue
    <XmlElement("TimeStamp", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.ebics.org/S001"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_TimeStamp As Date = Date.Now
    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_TimeStampSpecified As Boolean
    <XmlAnyElement> Public Any() As System.Xml.XmlElement

    <XmlIgnore()> Public Property RSAKeyValue() As RSAKeyValue
        Get
            If Obj_RSAKeyValue Is Nothing Then Obj_RSAKeyValue = New RSAKeyValue
            Return Obj_RSAKeyValue
        End Get
        Set(ByVal Value As RSAKeyValue)
            Obj_RSAKeyValue = Value
        End Set
    End Property
    <XmlIgnore()> Public Property TimeStamp() As Date
        Get
            Return Obj_TimeStamp
        End Get
        Set(ByVal Value As Date)
            Obj_TimeStamp = Value
            Obj_TimeStampSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' Same conversion as the header's TimestampUtc: the setter stores local time and the getter
    ''' converts it back to UTC.
    ''' </summary>
    <XmlIgnore()> Public Property TimeStampUtc() As Date
        Get
            Return Obj_TimeStamp.ToUniversalTime
        End Get
        Set(ByVal Value As Date)
            Obj_TimeStamp = Value.ToLocalTime
            Obj_TimeStampSpecified = True
        End Set
    End Property
End Class
''' <summary>
''' Request flags carried only as unqualified attributes; attributes missing on input leave the
''' fields at their defaults.
''' </summary>
<Serializable(), XmlType(TypeName:="HVTOrderFlagsType", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class HVTOrderFlagsType
    <XmlAttribute("completeOrderData", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_completeOrderData As Boolean
    ''' <summary>
    ''' While false, completeOrderData is omitted even if its value is True; only the property
    ''' setter sets it, or the serializer when the attribute was present on input.
    ''' </summary>
    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_completeOrderDataSpecified As Boolean
    ''' <summary>
    ''' Numeric in the XML but held as a string, so Nothing means the attribute is left out;
    ''' fetchOffset below follows the same rule.
    ''' </summary>
    <XmlAttribute("fetchLimit", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="nonNegativeInteger", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_fetchLimit As String
    <XmlAttribute("fetchOffset", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="nonNegativeInteger", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_fetchOffset As String
    ''' <summary>
    ''' Keeps attributes not matched above so they are written back out.
    ''' </summary>
    <XmlAnyAttribute> Public AnyAttr() As System.Xml.XmlAttribute


    <XmlIgnore()> Public Property completeOrderData() As Boolean
        Get
            Return Obj_completeOrderData
        End Get
        Set(ByVal value As Boolean)
            Obj_completeOrderData = value
            Obj_completeOrderDataSpecified = True
        End Set
    End Property

    <XmlIgnore()> Public Property fetchLimit() As String
        Get
            Return Obj_fetchLimit
        End Get
        Set(ByVal value As String)
            Obj_fetchLimit = value
        End Set
    End Property

    <XmlIgnore()> Public Property fetchOffset() As String
        Get
            Return Obj_fetchOffset
        End Get
        Set(ByVal value As String)
            Obj_fetchOffset = value
        End Set
    End Property
End Class
#End Region


#Region "Auftragsabwicklung"

''' <summary>
''' Carries the receipt code as a nonNegativeInteger element held as text; a Nothing code omits the
''' element.
''' </summary>
<Serializable(), XmlType(TypeName:="TransferReceiptRequestType", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class TransferReceiptRequestType
    <XmlElement("ReceiptCode", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="nonNegativeInteger", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_ReceiptCode As String
    <XmlAnyElement()> Public Any() As Xml.XmlElement

    <XmlIgnore()> Public Property ReceiptCode() As String
        Get
            Return Obj_ReceiptCode
        End Get
        Set(ByVal value As String)
            Obj_ReceiptCode = value
        End Set
    End Property
End Class
#End Region

''' <summary>
''' Groups order signatures with their signature data; both lists serialize as repeated sibling
''' elements in the S001 namespace.
''' </summary>
<Serializable(), XmlType(TypeName:="UserSignatureDataSigBookType", Namespace:="http://www.ebics.org/S001"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class UserSignatureDataSigBookType
    ''' <summary>
    ''' XmlElement on a collection field, rather than XmlArray, writes each item as its own
    ''' OrderSignature element directly inside the parent, with no wrapper element; on input each
    ''' such element becomes one item.
    ''' </summary>
    <XmlElement("OrderSignature", GetType(OrderSignature), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/S001"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_OrderSignatureCollection As OrderSignatureCollection
    <XmlElement("OrderSignatureData", GetType(OrderSignatureData), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/S001"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_OrderSignatureDataCollection As OrderSignatureDataCollection
    <XmlAnyElement()> Public Any() As Xml.XmlElement

    <XmlIgnore()> Public Property OrderSignatureCollection() As OrderSignatureCollection
        Get
            ' An empty collection created here writes no elements, so in these collection getters
            ' lazy creation does not change the output, unlike the single-object getters.
            If Obj_OrderSignatureCollection Is Nothing Then Obj_OrderSignatureCollection = New OrderSignatureCollection
            Return Obj_OrderSignatureCollection
        End Get
        Set(ByVal value As OrderSignatureCollection)
            Obj_OrderSignatureCollection = value
        End Set
    End Property
    <XmlIgnore()> Public Property OrderSignatureDataCollection() As OrderSignatureDataCollection
        Get
            If Obj_OrderSignatureDataCollection Is Nothing Then Obj_OrderSignatureDataCollection = New OrderSignatureDataCollection
            Return Obj_OrderSignatureDataCollection
        End Get
        Set(ByVal value As OrderSignatureDataCollection)
            Obj_OrderSignatureDataCollection = value
        End Set
    End Property
End Class
''' <summary>
''' One signature: a PartnerID attribute and the signature bytes as element text.
''' </summary>
<Serializable(), XmlType(TypeName:="OrderSignature", Namespace:="http://www.ebics.org/S001")>
Public Class OrderSignature
    <XmlAttribute("PartnerID", Form:=Schema.XmlSchemaForm.Unqualified, Namespace:="http://www.ebics.org/S001"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_PartnerID As String
    ''' <summary>
    ''' The byte array becomes the element text in base64; the three bytes 1, 2 and 3 are written as
    ''' AQID.
    ''' </summary>
    <XmlText(DataType:="base64Binary"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_Value() As Byte

    <XmlIgnore()> Public Property PartnerID() As String
        Get
            Return Obj_PartnerID
        End Get
        Set(ByVal value As String)
            Obj_PartnerID = value
        End Set
    End Property
    <XmlIgnore()> Public Property Value() As Byte()
        Get
            Return Obj_Value
        End Get
        Set(ByVal value() As Byte)
            Obj_Value = value
        End Set
    End Property
End Class

#Region "Statische Kundendaten"

''' <summary>
''' User record: an identifier with its status attribute, a name, and any number of Permission
''' elements.
''' </summary>
<Serializable(), XmlType(TypeName:="UserInfoType", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class UserInfoType
    <XmlElement("UserID", GetType(UserID), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_UserID As UserID
    <XmlElement("Name", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_Name As String
    ''' <summary>
    ''' Repeated Permission elements without a wrapper, each read into one UserPermissionType item.
    ''' </summary>
    <XmlElement("Permission", GetType(UserPermissionType), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_PermissionCollection As UserPermissionTypeCollection
    <XmlAnyElement()> Public Any() As Xml.XmlElement

    <XmlIgnore()> Public Property UserID() As UserID
        Get
            If Obj_UserID Is Nothing Then Obj_UserID = New UserID
            Return Obj_UserID
        End Get
        Set(ByVal value As UserID)
            Obj_UserID = value
        End Set
    End Property
    <XmlIgnore()> Public Property Name() As String
        Get
            Return Obj_Name
        End Get
        Set(ByVal value As String)
            Obj_Name = value
        End Set
    End Property
    <XmlIgnore()> Public Property PermissionCollection() As UserPermissionTypeCollection
        Get
            If Obj_PermissionCollection Is Nothing Then Obj_PermissionCollection = New UserPermissionTypeCollection
            Return Obj_PermissionCollection
        End Get
        Set(ByVal value As UserPermissionTypeCollection)
            Obj_PermissionCollection = value
        End Set
    End Property
End Class
''' <summary>
''' Element with an attribute and text: Value becomes the content and Status an unqualified
''' attribute, so Status 1 with value ABC gives a UserID element carrying Status=1 and the text ABC.
''' </summary>
<Serializable(), XmlType(TypeName:="UserID", Namespace:="http://www.ebics.org/H003")>
Public Class UserID
    <XmlAttribute("Status", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="nonNegativeInteger", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_Status As String
    <XmlText(DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_Value As String


    <XmlIgnore()> Public Property Status() As String
        Get
            Return Obj_Status
        End Get
        Set(ByVal value As String)
            Obj_Status = value
        End Set
    End Property
    <XmlIgnore()> Public Property Value() As String
        Get
            Return Obj_Value
        End Get
        Set(ByVal value As String)
            Obj_Value = value
        End Set
    End Property
End Class
#End Region


''' <summary>
''' Transform entry in the XML-Signature namespace with an Algorithm attribute and mixed content:
''' free text, XPath child elements and an unmatched element.
''' </summary>
<Serializable(), XmlType(TypeName:="TransformType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class TransformType
    <XmlAttribute("Algorithm", Form:=Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_Algorithm As String
    ''' <summary>
    ''' This field holds a single element, not an array like the Any members of the other classes.
    ''' </summary>
    <XmlAnyElement, EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Any As System.Xml.XmlElement
    ''' <summary>
    ''' Each string in the collection becomes a separate XPath element.
    ''' </summary>
    <XmlElement("XPath", GetType(System.String), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_XPathCollection As XPathCollection
    ''' <summary>
    ''' Character content placed directly inside the Transform element.
    ''' </summary>
    <XmlText(DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_Value As String

    <XmlIgnore()> Public Property Algorithm() As String
        Get
            Return Obj_Algorithm
        End Get
        Set(ByVal value As String)
            Obj_Algorithm = value
        End Set
    End Property
    <XmlIgnore()> Public Property XPathCollection() As XPathCollection
        Get
            If Obj_XPathCollection Is Nothing Then Obj_XPathCollection = New XPathCollection
            Return Obj_XPathCollection
        End Get
        Set(ByVal value As XPathCollection)
            Obj_XPathCollection = value
        End Set
    End Property
    <XmlIgnore()> Public Property Value() As String
        Get
            Return Obj_Value
        End Get
        Set(ByVal value As String)
            Obj_Value = value
        End Set
    End Property
End Class

#Region "Schlüsselverwaltung"

''' <summary>
''' H003 counterpart of PubKeyValueType, used by PubKeyInfoType for its PubKeyValue element; its
''' timestamp follows the same Specified and UTC rules.
''' </summary>
<Serializable(), XmlType(TypeName:="PubKeyValueType2", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class PubKeyValueType2
    <XmlElement("RSAKeyValue", GetType(RSAKeyValue), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_RSAKeyValue As RSAKeyValue
    <XmlElement("TimeStamp", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_TimeStamp As Date = Date.Now
    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_TimeStampSpecified As Boolean
    <XmlAnyElement> Public Any() As System.Xml.XmlElement

    <XmlIgnore()> Public Property RSAKeyValue() As RSAKeyValue
        Get
            If Obj_RSAKeyValue Is Nothing Then Obj_RSAKeyValue = New RSAKeyValue
            Return Obj_RSAKeyValue
        End Get
        Set(ByVal Value As RSAKeyValue)
            Obj_RSAKeyValue = Value
        End Set
    End Property
    <XmlIgnore()> Public Property TimeStamp() As Date
        Get
            Return Obj_TimeStamp
        End Get
        Set(ByVal Value As Date)
            Obj_TimeStamp = Value
            Obj_TimeStampSpecified = True
        End Set
    End Property
    <XmlIgnore()> Public Property TimeStampUtc() As Date
        Get
            Return Obj_TimeStamp.ToUniversalTime
        End Get
        Set(ByVal Value As Date)
            Obj_TimeStamp = Value.ToLocalTime
            Obj_TimeStampSpecified = True
        End Set
    End Property
End Class
''' <summary>
''' Public key information: an X509Data block from the XML-Signature namespace and a PubKeyValue in
''' H003. Both getters create their object on first read, so reading either property makes that
''' element appear in the output even if nothing is filled in.
''' </summary>
<Serializable(), XmlType(TypeName:="PubKeyInfoType", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class PubKeyInfoType
    <XmlElement("X509Data", GetType(X509Data), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_X509Data As X509Data
    <XmlElement("PubKeyValue", GetType(PubKeyValueType2), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_PubKeyValue As PubKeyValueType2
    <XmlAnyElement> Public Any() As System.Xml.XmlElement

    <XmlIgnore()> Public Property X509Data() As X509Data
        Get
            If Obj_X509Data Is Nothing Then Obj_X509Data = New X509Data
            Return Obj_X509Data
        End Get
        Set(ByVal Value As X509Data)
            Obj_X509Data = Value
        End Set
    End Property
    <XmlIgnore()> Public Property PubKeyValue() As PubKeyValueType2
        Get
            If Obj_PubKeyValue Is Nothing Then Obj_PubKeyValue = New PubKeyValueType2
            Return Obj_PubKeyValue
        End Get
        Set(ByVal Value As PubKeyValueType2)
            Obj_PubKeyValue = Value
        End Set
    End Property
End Class
#End Region

#Region "Auftragsabwicklung"

''' <summary>
''' Response header with the transaction ID and the segment count. It has no Any member, so the
''' serializer does not keep unknown child elements read into this type.
''' </summary>
<Serializable(), XmlType(TypeName:="ResponseStaticHeaderType", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class ResponseStaticHeaderType
    ''' <summary>
    ''' Written as hexBinary, two hex digits per byte.
    ''' </summary>
    <XmlElement("TransactionID", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_TransactionID() As Byte
    ''' <summary>
    ''' Kept as a string for the positiveInteger element; a Nothing value leaves the element out.
    ''' </summary>
    <XmlElement("NumSegments", IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="positiveInteger", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_NumSegments As String

    <XmlIgnore()> Public Property TransactionID() As Byte()
        Get
            Return Obj_TransactionID
        End Get
        Set(ByVal value() As Byte)
            Obj_TransactionID = value
        End Set
    End Property
    <XmlIgnore()> Public Property NumSegments() As String
        Get
            Return Obj_NumSegments
        End Get
        Set(ByVal value As String)
            Obj_NumSegments = value
        End Set
    End Property
End Class

''' <summary>
''' Each byte array in the collection is written as its own base64 SPKISexp element; one Any element
''' holds other content.
''' </summary>
<Serializable(), XmlType(TypeName:="SPKIDataType", Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class SPKIDataType
    <XmlElement("SPKISexp", GetType(System.Byte()), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_SPKISexpCollection As SPKISexpCollection
    <XmlAnyElement> Public Any As System.Xml.XmlElement

    <XmlIgnore()> Public Property SPKISexpCollection() As SPKISexpCollection
        Get
            If Obj_SPKISexpCollection Is Nothing Then Obj_SPKISexpCollection = New SPKISexpCollection
            Return Obj_SPKISexpCollection
        End Get
        Set(ByVal value As SPKISexpCollection)
            Obj_SPKISexpCollection = value
        End Set
    End Property
End Class
''' <summary>
''' Order parameters holding only a DateRange; reading the property always yields an object and so
''' produces a DateRange element.
''' </summary>
<Serializable(), XmlType(TypeName:="StandardOrderParamsType", Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class StandardOrderParamsType
    <XmlElement("DateRange", GetType(DateRange), IsNullable:=False, Form:=Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Obj_DateRange As DateRange

    <XmlIgnore()> Public Property DateRange() As DateRange
        Get
            If Obj_DateRange Is Nothing Then Obj_DateRange = New DateRange
            Return Obj_DateRange
        End Get
        Set(ByVal value As DateRange)
            Obj_DateRange = value
        End Set
    End Property
End Class

#End Region
