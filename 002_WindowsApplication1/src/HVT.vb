''' <summary>
''' XML data classes map a key-free request header and XML-DSig key and signature-method information
''' onto the EBICS H003 and xmldsig namespaces through XmlSerializer attributes. The data classes
''' keep their serialized values in public fields, and properties marked XmlIgnore read and write
''' the Obj_ fields. Properties for nested objects and collections create an empty instance on first
''' read, which changes what a later serialization writes. Collection fields marked with XmlElement
''' flatten into repeated sibling elements, and the Any members keep elements the mapping does not
''' recognize. The Timestamp setter also raises a Specified flag that decides whether the timestamp
''' is written at all.
''' </summary>
<System.Serializable()> _
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="NoPubKeyDigestsRequestStaticHeaderType", [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Always)> _
Public Class NoPubKeyDigestsRequestStaticHeaderType

    ''' <summary>
    ''' With IsNullable False, a HostID left as Nothing is simply left out of the output rather than
    ''' written as a nil element; the same holds for the other string fields here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="HostID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_HostID As String

    ''' <summary>
    ''' Nonce is plain schema string text; this class neither creates nor checks its value.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nonce", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Nonce As String

    ''' <summary>
    ''' Date is a value type, so this field is never Nothing and starts at Date.MinValue; whether it
    ''' is written depends only on Obj_TimestampSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Timestamp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Timestamp As Date

    ''' <summary>
    ''' XmlSerializer pairs a member with a Boolean of the same name plus Specified: while this is
    ''' False the Timestamp element is left out on write, and reading a document that holds
    ''' Timestamp sets it True; XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_TimestampSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="PartnerID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_PartnerID As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="UserID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_UserID As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="SystemID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SystemID As String

    ''' <summary>
    ''' IsNullable True means a Nothing Product is written as an empty Product element carrying
    ''' xsi:nil="true" instead of being left out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ProductElementType), ElementName:="Product", IsNullable:=True, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Product As ProductElementType

    ''' <summary>
    ''' Unlike Product, OrderDetails is left out entirely when Nothing, because IsNullable is False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(UnsecuredReqOrderDetailsType), ElementName:="OrderDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderDetails As UnsecuredReqOrderDetailsType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="SecurityMedium", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SecurityMedium As String

    ''' <summary>
    ''' Unmapped child elements from a parsed header land in this array and are written back
    ''' unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property HostID() As String
        Get
            Return Me.Obj_HostID
        End Get
        Set(ByVal Value As String)
            Me.Obj_HostID = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Nonce() As String
        Get
            Return Me.Obj_Nonce
        End Get
        Set(ByVal Value As String)
            Me.Obj_Nonce = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Timestamp() As Date
        Get
            Return Me.Obj_Timestamp
        End Get
        Set(ByVal Value As Date)
            Me.Obj_Timestamp = Value
            ' Setting through the property marks the value as present, even for Date.MinValue;
            ' assigning Obj_Timestamp directly leaves the flag as it was, so such a value is
            ' dropped when the header is serialized.
            Obj_TimestampSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PartnerID() As String
        Get
            Return Me.Obj_PartnerID
        End Get
        Set(ByVal Value As String)
            Me.Obj_PartnerID = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property UserID() As String
        Get
            Return Me.Obj_UserID
        End Get
        Set(ByVal Value As String)
            Me.Obj_UserID = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SystemID() As String
        Get
            Return Me.Obj_SystemID
        End Get
        Set(ByVal Value As String)
            Me.Obj_SystemID = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Product() As ProductElementType
        Get
            ' Reading Product, even only to inspect it, turns a Nothing field into an empty
            ' instance, so a header that would have carried a nil Product then serializes a real,
            ' empty Product element.
            If (Me.Obj_Product Is Nothing) Then
                Me.Obj_Product = New ProductElementType
            End If
            Return Me.Obj_Product
        End Get
        Set(ByVal Value As ProductElementType)
            Me.Obj_Product = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderDetails() As UnsecuredReqOrderDetailsType
        Get
            ' After any read of this property OrderDetails is never Nothing, so it is always
            ' written from then on.
            If (Me.Obj_OrderDetails Is Nothing) Then
                Me.Obj_OrderDetails = New UnsecuredReqOrderDetailsType
            End If
            Return Me.Obj_OrderDetails
        End Get
        Set(ByVal Value As UnsecuredReqOrderDetailsType)
            Me.Obj_OrderDetails = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SecurityMedium() As String
        Get
            Return Me.Obj_SecurityMedium
        End Get
        Set(ByVal Value As String)
            Me.Obj_SecurityMedium = Value
        End Set
    End Property
End Class

''' <summary>
''' Mixed-content key value: a DSA or RSA key element, one unrecognized element, and the text
''' between them, each in its own field.
''' </summary>
<System.Serializable()> _
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="KeyValueType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class KeyValueType

    ''' <summary>
    ''' The DSA and RSA fields are independent; if both are non-Nothing, XmlSerializer writes both
    ''' elements, one after the other in field order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DSAKeyValue), ElementName:="DSAKeyValue", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_DSAKeyValue As DSAKeyValue

    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RSAKeyValue), ElementName:="RSAKeyValue", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_RSAKeyValue As RSAKeyValue

    ''' <summary>
    ''' Declared as a single XmlElement rather than an array, so it holds at most one unrecognized
    ''' child.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any As System.Xml.XmlElement

    ''' <summary>
    ''' XmlText gathers the character content of the KeyValue element itself, outside its child
    ''' elements.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DSAKeyValue() As DSAKeyValue
        Get
            ' Reading DSAKeyValue creates an empty one; code that probes both getters on an RSA
            ' key leaves both fields set, and both elements are then serialized.
            If (Me.Obj_DSAKeyValue Is Nothing) Then
                Me.Obj_DSAKeyValue = New DSAKeyValue
            End If
            Return Me.Obj_DSAKeyValue
        End Get
        Set(ByVal value As DSAKeyValue)
            Me.Obj_DSAKeyValue = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property RSAKeyValue() As RSAKeyValue
        Get
            If (Me.Obj_RSAKeyValue Is Nothing) Then
                ' Same create-on-read rule as DSAKeyValue, so a check for which key type is
                ' present should read the Obj_ fields instead.
                Me.Obj_RSAKeyValue = New RSAKeyValue
            End If
            Return Me.Obj_RSAKeyValue
        End Get
        Set(ByVal value As RSAKeyValue)
            Me.Obj_RSAKeyValue = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal value As String)
            Me.Obj_Value = value
        End Set
    End Property
End Class

''' <summary>
''' Extends PubKeyInfoType with the version element; XmlSerializer writes the inherited members
''' first and AuthenticationVersion after them.
''' </summary>
<System.Serializable()> _
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="AuthenticationPubKeyInfoType", [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AuthenticationPubKeyInfoType
    Inherits PubKeyInfoType

    ''' <summary>
    ''' Token-typed version text; Nothing leaves the element out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="AuthenticationVersion", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_AuthenticationVersion As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AuthenticationVersion() As String
        Get
            Return Me.Obj_AuthenticationVersion
        End Get
        Set(ByVal Value As String)
            Me.Obj_AuthenticationVersion = Value
        End Set
    End Property
End Class

<System.Serializable()> _
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="SignatureMethodType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class SignatureMethodType

    ''' <summary>
    ''' Mapped to an XML attribute, not a child element; Nothing leaves the attribute off.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Algorithm", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Algorithm As String

    ''' <summary>
    ''' The length is kept as text although the schema type is integer, so any string set here is
    ''' written as it is.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="HMACOutputLength", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_HMACOutputLength As String

    ''' <summary>
    ''' Array form: every unrecognized child element of SignatureMethod is kept, in document order.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    ''' <summary>
    ''' Text content of the SignatureMethod element.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Algorithm() As String
        Get
            Return Me.Obj_Algorithm
        End Get
        Set(ByVal Value As String)
            Me.Obj_Algorithm = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property HMACOutputLength() As String
        Get
            Return Me.Obj_HMACOutputLength
        End Get
        Set(ByVal Value As String)
            Me.Obj_HMACOutputLength = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal Value As String)
            Me.Obj_Value = Value
        End Set
    End Property
End Class

<System.Serializable()> _
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="KeyInfoType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class KeyInfoType

    ''' <summary>
    ''' Written as the Id attribute with schema type ID; XML documents require such values to be
    ''' unique within one document.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Id As String

    ''' <summary>
    ''' Type:=GetType(String) tells the serializer the collection items are strings, each written as
    ''' its own KeyName element with no wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(String), ElementName:="KeyName", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_KeyNameCollection As KeyNameCollection

    ''' <summary>
    ''' Each item becomes a separate KeyValue element; the field order fixes the order of the
    ''' groups, so all KeyName elements come before any KeyValue on write.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(KeyValue), ElementName:="KeyValue", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_KeyValueCollection As KeyValueCollection

    ''' <summary>
    ''' RetrievalMethod entries follow the KeyValue group in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RetrievalMethod), ElementName:="RetrievalMethod", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_RetrievalMethodCollection As RetrievalMethodCollection

    ''' <summary>
    ''' X509Data entries are flattened the same way.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(X509Data), ElementName:="X509Data", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_X509DataCollection As X509DataCollection

    ''' <summary>
    ''' PGPData entries come after X509Data.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PGPData), ElementName:="PGPData", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_PGPDataCollection As PGPDataCollection

    ''' <summary>
    ''' SPKIData entries come after PGPData.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(SPKIData), ElementName:="SPKIData", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SPKIDataCollection As SPKIDataCollection

    ''' <summary>
    ''' MgmtData strings are written last among the element groups, each as its own element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(String), ElementName:="MgmtData", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_MgmtDataCollection As MgmtDataCollection

    ''' <summary>
    ''' Keeps one unrecognized child of KeyInfo.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any As System.Xml.XmlElement

    ''' <summary>
    ''' Character content of KeyInfo outside its child elements.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Id() As String
        Get
            Return Me.Obj_Id
        End Get
        Set(ByVal Value As String)
            Me.Obj_Id = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property KeyNameCollection() As KeyNameCollection
        Get
            ' Creating the list on first read lets callers Add names at once; an empty list still
            ' writes no KeyName element.
            If (Me.Obj_KeyNameCollection Is Nothing) Then
                Me.Obj_KeyNameCollection = New KeyNameCollection
            End If
            Return Me.Obj_KeyNameCollection
        End Get
        Set(ByVal Value As KeyNameCollection)
            Me.Obj_KeyNameCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property KeyValueCollection() As KeyValueCollection
        Get
            ' Same create-on-read rule; the returned list is the one stored in the field, so items
            ' added through it are serialized.
            If (Me.Obj_KeyValueCollection Is Nothing) Then
                Me.Obj_KeyValueCollection = New KeyValueCollection
            End If
            Return Me.Obj_KeyValueCollection
        End Get
        Set(ByVal Value As KeyValueCollection)
            Me.Obj_KeyValueCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property RetrievalMethodCollection() As RetrievalMethodCollection
        Get
            If (Me.Obj_RetrievalMethodCollection Is Nothing) Then
                ' Returns the serializer-filled list after parsing, or a new empty one when none
                ' was present.
                Me.Obj_RetrievalMethodCollection = New RetrievalMethodCollection
            End If
            Return Me.Obj_RetrievalMethodCollection
        End Get
        Set(ByVal Value As RetrievalMethodCollection)
            Me.Obj_RetrievalMethodCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property X509DataCollection() As X509DataCollection
        Get
            If (Me.Obj_X509DataCollection Is Nothing) Then
                ' An empty X509DataCollection created here adds nothing to the output.
                Me.Obj_X509DataCollection = New X509DataCollection
            End If
            Return Me.Obj_X509DataCollection
        End Get
        Set(ByVal Value As X509DataCollection)
            Me.Obj_X509DataCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PGPDataCollection() As PGPDataCollection
        Get
            If (Me.Obj_PGPDataCollection Is Nothing) Then
                ' Same create-on-read rule as the other collections in this class.
                Me.Obj_PGPDataCollection = New PGPDataCollection
            End If
            Return Me.Obj_PGPDataCollection
        End Get
        Set(ByVal Value As PGPDataCollection)
            Me.Obj_PGPDataCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SPKIDataCollection() As SPKIDataCollection
        Get
            If (Me.Obj_SPKIDataCollection Is Nothing) Then
                ' Creates SPKIDataCollection on demand so callers never receive Nothing.
                Me.Obj_SPKIDataCollection = New SPKIDataCollection
            End If
            Return Me.Obj_SPKIDataCollection
        End Get
        Set(ByVal Value As SPKIDataCollection)
            Me.Obj_SPKIDataCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property MgmtDataCollection() As MgmtDataCollection
        Get
            If (Me.Obj_MgmtDataCollection Is Nothing) Then
                ' MgmtData strings added here appear as MgmtData elements on the next
                ' serialization.
                Me.Obj_MgmtDataCollection = New MgmtDataCollection
            End If
            Return Me.Obj_MgmtDataCollection
        End Get
        Set(ByVal Value As MgmtDataCollection)
            Me.Obj_MgmtDataCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal Value As String)
            Me.Obj_Value = Value
        End Set
    End Property
End Class

''' <summary>
''' String-typed ArrayList wrapper behind KeyInfoType.KeyName; unlike the other wrappers it has no
''' parameterless Add, because a string is added by value.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class KeyNameCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As String) As String
        ' Returns the argument, matching the other typed Add methods.
        MyBase.Add(obj)
        Return obj
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As String)
        ' Valid indexes run from 0 to Count, as in the base ArrayList.
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' Strings compare by value, so the first equal string is removed: for "a", "b", "a",
    ''' Remove("a") leaves "b", "a".
    ''' </summary>
    Public Sub Remove(ByVal obj As String)
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As String
        Get
            ' A non-string item added through the base ArrayList makes this cast throw
            ' InvalidCastException.
            Return DirectCast(MyBase.Item(index), String)
        End Get
        Set(ByVal value As String)
            MyBase.Item(index) = value
        End Set
    End Property

End Class
