' Maps an EBICS request message onto classes that XmlSerializer can write and read. ebicsRequest
' is the root; its header holds a static part and a mutable part, and its body can carry
' PreValidation, DataTransfer and TransferReceipt sections. Most complex children are stored in a
' public Obj_ field that carries the XML mapping, and a same-named property marked XmlIgnore wraps
' that field, so the serializer works only with the fields. Many property getters create the child
' object on first read, so merely reading such a property makes its element appear in the output.
' Elements are bound to the H003 namespace while most type declarations sit in H002, and currency,
' flag and authenticate attributes get their defaults from constructors or initializers.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace ebics_request_simplifie
    ''' <summary>
    ''' Groups the bank public key digests used for authentication, encryption and signature,
    ''' written as Authentication, Encryption and Signature child elements in the H003 namespace.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankPubKeyDigests", [Namespace]:="http://www.ebics.org/H003")> _
    Public Class StaticHeaderTypeBankPubKeyDigests

        ''' <summary>
        ''' Serialized field behind Authentication. Because IsNullable is False, the element is left
        ''' out entirely while this field is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(StaticHeaderTypeBankPubKeyDigestsAuthentication), ElementName:="Authentication", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_Authentication As StaticHeaderTypeBankPubKeyDigestsAuthentication
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(StaticHeaderTypeBankPubKeyDigestsEncryption), ElementName:="Encryption", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_Encryption As StaticHeaderTypeBankPubKeyDigestsEncryption
        ''' <summary>
        ''' Unlike the other two fields, no Type argument is given, so the declared field type
        ''' decides the mapping. Its property does not create an instance, so Signature is absent
        ''' from the XML until a caller assigns one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Signature", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_Signature As StaticHeaderTypeBankPubKeyDigestsSignature

        ''' <summary>
        ''' Lazy getter: reading Authentication on a fresh object creates an empty digest. From then
        ''' on the Authentication element is serialized, even if neither Algorithm nor Value was
        ''' ever set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Authentication() As StaticHeaderTypeBankPubKeyDigestsAuthentication
            Get
                If Me.Obj_Authentication Is Nothing Then
                    Me.Obj_Authentication = New StaticHeaderTypeBankPubKeyDigestsAuthentication
                End If
                Return Me.Obj_Authentication
            End Get
            Set(ByVal Value As StaticHeaderTypeBankPubKeyDigestsAuthentication)
                Me.Obj_Authentication = Value
            End Set
        End Property
        ''' <summary>
        ''' Same lazy creation as Authentication; a single read is enough to make an Encryption
        ''' element appear in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Encryption() As StaticHeaderTypeBankPubKeyDigestsEncryption
            Get
                If Me.Obj_Encryption Is Nothing Then
                    Me.Obj_Encryption = New StaticHeaderTypeBankPubKeyDigestsEncryption
                End If
                Return Me.Obj_Encryption
            End Get
            Set(ByVal Value As StaticHeaderTypeBankPubKeyDigestsEncryption)
                Me.Obj_Encryption = Value
            End Set
        End Property
        ''' <summary>
        ''' Plain pass-through that returns Nothing until set. Callers must assign an instance
        ''' before setting Algorithm, Value or Version on it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Signature() As StaticHeaderTypeBankPubKeyDigestsSignature
            Get
                Return Me.Obj_Signature
            End Get
            Set(ByVal Value As StaticHeaderTypeBankPubKeyDigestsSignature)
                Me.Obj_Signature = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Authentication digest: it inherits the Algorithm attribute and the base64 Value text from
    ''' PubKeyDigestType and adds a Version attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class StaticHeaderTypeBankPubKeyDigestsAuthentication
        Inherits PubKeyDigestType

        ''' <summary>
        ''' Written as a token attribute and omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Version As String
    End Class

    ''' <summary>
    ''' Wraps the order payload: callers place raw bytes in Value, and the serializer turns them
    ''' into base64 text inside the OrderData element.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrderData", [Namespace]:="http://www.ebics.org/H003")> _
    Public Class DataTransferRequestTypeOrderData

        ''' <summary>
        ''' XmlText with base64Binary: on write the byte array becomes the element text, and on read
        ''' that text is decoded back into bytes.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_Value() As Byte

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Value() As Byte()
            Get
                Return Me.Obj_Value
            End Get
            Set(ByVal Value As Byte())
                Me.Obj_Value = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Signature payload of a data transfer: raw bytes written as base64 text, plus an authenticate
    ''' attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class DataTransferRequestTypeSignatureData

        ''' <summary>
        ''' No DefaultValue attribute is declared, so authenticate is written on every
        ''' serialization, as true unless a caller clears it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public authenticate As Boolean = True
        <System.Xml.Serialization.XmlTextAttribute(dataType:="base64Binary")> _
        Public Value() As Byte
    End Class

    ''' <summary>
    ''' Static part of the request header. Its constructor seeds the identity strings and the
    ''' timestamp, so a new header serializes with HostID, Timestamp, PartnerID, UserID and
    ''' SecurityMedium already present.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="StaticHeaderType", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class StaticHeaderType
        ''' <summary>
        ''' Token string. The constructor sets it to an empty string, so the element is written
        ''' empty rather than omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="HostID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_HostID As String
        ''' <summary>
        ''' hexBinary: the bytes are written as hexadecimal text, so {&amp;H0A, &amp;HFF} becomes
        ''' 0AFF. Nothing leaves the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nonce", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_Nonce() As Byte
        ''' <summary>
        ''' dateTime element. It is written only while Obj_TimestampSpecified is True, following
        ''' XmlSerializer's convention of a Boolean member named after the value member plus
        ''' Specified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Timestamp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_Timestamp As Date
        ''' <summary>
        ''' Both timestamp setters set this flag, including the one the constructor runs, so a new
        ''' header emits Timestamp. Setting the flag back to False suppresses the element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_TimestampSpecified As Boolean
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="PartnerID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_PartnerID As String
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="UserID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_UserID As String
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="SystemID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_SystemID As String
        ''' <summary>
        ''' IsNullable True: if this field is Nothing when serialized, Product is written with
        ''' xsi:nil instead of being omitted. This only happens if the Product getter has not
        ''' already filled the field.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(StaticHeaderTypeProduct), ElementName:="Product", IsNullable:=True, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_Product As StaticHeaderTypeProduct
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(StaticHeaderOrderDetailsType), ElementName:="OrderDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_OrderDetails As StaticHeaderOrderDetailsType
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(StaticHeaderTypeBankPubKeyDigests), ElementName:="BankPubKeyDigests", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_BankPubKeyDigests As StaticHeaderTypeBankPubKeyDigests
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="SecurityMedium", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_SecurityMedium As String
        ''' <summary>
        ''' nonNegativeInteger is carried as a String, so no range check happens here. A value such
        ''' as "3" is written verbatim, and Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="NumSegments", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="nonNegativeInteger", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_NumSegments As String
        ''' <summary>
        ''' When reading, this collects any elements that match none of the named fields; when
        ''' serializing, it writes them back out, so unknown header content survives a round trip.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
        ''' <summary>
        ''' hexBinary like Nonce; the property below does not create a value, so the element is
        ''' absent until bytes are assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="TransactionID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_TransactionID() As Byte

        ''' <summary>
        ''' Runs both for new headers and when XmlSerializer builds one while reading. Elements
        ''' missing from the input therefore keep these values: an empty HostID rather than Nothing,
        ''' and a timestamp from the moment of construction.
        ''' </summary>
        Sub New()
            HostID = String.Empty
            ' Goes through the property rather than the field so that Obj_TimestampSpecified is
            ' also set. DateTime.Now carries Kind Local.
            Timestamp = DateTime.Now
            PartnerID = String.Empty
            Me.UserID = String.Empty
            SecurityMedium = String.Empty
        End Sub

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
        Public Property Nonce() As Byte()
            Get
                Return Me.Obj_Nonce
            End Get
            Set(ByVal Value() As Byte)
                Me.Obj_Nonce = Value
            End Set
        End Property
        ''' <summary>
        ''' Any assignment marks the timestamp as present, so even Date.MinValue makes the element
        ''' appear.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Timestamp() As Date
            Get
                Return Me.Obj_Timestamp
            End Get
            Set(ByVal Value As Date)
                Me.Obj_Timestamp = Value
                Me.Obj_TimestampSpecified = True
            End Set
        End Property

        'timestamp UTC conversion
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TimestampUtc() As Date
            Get
                ' Converts on every read: a stored local 11:00 in a UTC+1 zone comes back as 10:00
                ' UTC. A stored value of Kind Unspecified is treated as local time by
                ' ToUniversalTime.
                Return Me.Obj_Timestamp.ToUniversalTime()
            End Get
            Set(value As Date)
                ' Stores local time: assigning 10:00 with Kind Utc in a UTC+1 zone stores 11:00. A
                ' value of Kind Local is kept as is, and Kind Unspecified is treated as UTC.
                Me.Obj_Timestamp = value.ToLocalTime()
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
        ''' <summary>
        ''' Not seeded by the constructor, so SystemID is omitted until set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SystemID() As String
            Get
                Return Me.Obj_SystemID
            End Get
            Set(ByVal Value As String)
                Me.Obj_SystemID = Value
            End Set
        End Property
        ''' <summary>
        ''' Lazy getter. Once read, Product is written as a populated element instead of the xsi:nil
        ''' form that the field attribute allows.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Product() As StaticHeaderTypeProduct
            Get
                If Me.Obj_Product Is Nothing Then
                    Me.Obj_Product = New StaticHeaderTypeProduct
                End If
                Return Me.Obj_Product
            End Get
            Set(ByVal Value As StaticHeaderTypeProduct)
                Me.Obj_Product = Value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property OrderDetails() As StaticHeaderOrderDetailsType
            Get
                ' Lazy getter; reading OrderDetails creates an empty details object that is then
                ' serialized.
                If Me.Obj_OrderDetails Is Nothing Then
                    Me.Obj_OrderDetails = New StaticHeaderOrderDetailsType
                End If
                Return Me.Obj_OrderDetails
            End Get
            Set(ByVal Value As StaticHeaderOrderDetailsType)
                Me.Obj_OrderDetails = Value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BankPubKeyDigests() As StaticHeaderTypeBankPubKeyDigests
            Get
                ' Lazy getter; reading it creates the digests group, though its Signature child
                ' still stays Nothing.
                If Me.Obj_BankPubKeyDigests Is Nothing Then
                    Me.Obj_BankPubKeyDigests = New StaticHeaderTypeBankPubKeyDigests
                End If
                Return Me.Obj_BankPubKeyDigests
            End Get
            Set(ByVal Value As StaticHeaderTypeBankPubKeyDigests)
                Me.Obj_BankPubKeyDigests = Value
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
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property NumSegments() As String
            Get
                Return Me.Obj_NumSegments
            End Get
            Set(ByVal Value As String)
                Me.Obj_NumSegments = Value
            End Set
        End Property
        ''' <summary>
        ''' Pass-through without lazy creation, so TransactionID stays out of the XML until bytes
        ''' are assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TransactionID() As Byte()
            Get
                Return Me.Obj_TransactionID
            End Get
            Set(ByVal Value() As Byte)
                Me.Obj_TransactionID = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Body of the request. Each of its three sections is created on first access through its
    ''' property, so the serialized body contains only the sections that were read, assigned or
    ''' deserialized, in any combination.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="body", [Namespace]:="http://www.ebics.org/H003")> _
    Public Class ebicsRequestBody

        ''' <summary>
        ''' Plain public field with no mapping attribute. It serializes as an element named X509Data
        ''' and is omitted while Nothing.
        ''' </summary>
        Public X509Data As X509DataType
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsRequestBodyPreValidation), ElementName:="PreValidation", IsNullable:=False, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_PreValidation As ebicsRequestBodyPreValidation
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferRequestType), ElementName:="DataTransfer", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_DataTransfer As DataTransferRequestType
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsRequestBodyTransferReceipt), ElementName:="TransferReceipt", IsNullable:=False, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_TransferReceipt As ebicsRequestBodyTransferReceipt

        ''' <summary>
        ''' Reading PreValidation just to test it creates an empty section that will then be
        ''' serialized. To probe without creating it, test Obj_PreValidation directly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PreValidation() As ebicsRequestBodyPreValidation
            Get
                If Me.Obj_PreValidation Is Nothing Then
                    Me.Obj_PreValidation = New ebicsRequestBodyPreValidation
                End If
                Return Me.Obj_PreValidation
            End Get
            Set(ByVal Value As ebicsRequestBodyPreValidation)
                Me.Obj_PreValidation = Value
            End Set
        End Property
        ''' <summary>
        ''' Same lazy creation; reading DataTransfer adds a DataTransfer element to the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DataTransfer() As DataTransferRequestType
            Get
                If Me.Obj_DataTransfer Is Nothing Then
                    Me.Obj_DataTransfer = New DataTransferRequestType
                End If
                Return Me.Obj_DataTransfer
            End Get
            Set(ByVal Value As DataTransferRequestType)
                Me.Obj_DataTransfer = Value
            End Set
        End Property
        ''' <summary>
        ''' Same lazy creation; reading TransferReceipt adds a TransferReceipt element to the
        ''' output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TransferReceipt() As ebicsRequestBodyTransferReceipt
            Get
                If Me.Obj_TransferReceipt Is Nothing Then
                    Me.Obj_TransferReceipt = New ebicsRequestBodyTransferReceipt
                End If
                Return Me.Obj_TransferReceipt
            End Get
            Set(ByVal Value As ebicsRequestBodyTransferReceipt)
                Me.Obj_TransferReceipt = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Base type of the transfer receipt. XmlInclude lets the serializer recognize the
    ''' ebicsRequestBodyTransferReceipt subclass when it meets one in a member typed as this base.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ebicsRequestBodyTransferReceipt))> _
    Public Class TransferReceiptRequestType

        ''' <summary>
        ''' nonNegativeInteger held as a String, so the value is written without any check.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(dataType:="nonNegativeInteger")> _
        Public ReceiptCode As String
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' Receipt section of the body; it only adds the authenticate attribute to the base receipt
    ''' fields.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class ebicsRequestBodyTransferReceipt
        Inherits TransferReceiptRequestType

        ''' <summary>
        ''' Always written, because no DefaultValue is declared.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public authenticate As Boolean = True
    End Class

    ''' <summary>
    ''' Shared shape of every public key digest: an Algorithm attribute and the digest bytes as
    ''' base64 text. The XmlInclude list registers the four derived digest classes so instances of
    ''' them in base-typed members can be written with their own type.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataEncryptionInfoTypeEncryptionPubKeyDigest)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StaticHeaderTypeBankPubKeyDigestsSignature)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StaticHeaderTypeBankPubKeyDigestsEncryption)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StaticHeaderTypeBankPubKeyDigestsAuthentication))> _
    Public Class PubKeyDigestType

        ''' <summary>
        ''' anyURI kept as a String; the text is not validated here.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(dataType:="anyURI")> _
        Public Algorithm As String
        <System.Xml.Serialization.XmlTextAttribute(dataType:="base64Binary")> _
        Public Value() As Byte
    End Class

    ''' <summary>
    ''' Monetary amount: a decimal value as element text with a Currency attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AmountType

        ''' <summary>
        ''' Because of DefaultValue "EUR", the serializer leaves the attribute out when Currency
        ''' equals "EUR", while "USD" is written as Currency="USD". Reading XML without the
        ''' attribute still yields "EUR", because the constructor sets it before the fields are
        ''' filled.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), System.ComponentModel.DefaultValueAttribute("EUR")> _
        Public Currency As String
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Value As Decimal

        Sub New()
            Currency = "EUR"
        End Sub

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class X509DataType

        ''' <summary>
        ''' Certificate bytes written as base64 content of an X509Certificate element; Nothing omits
        ''' the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(dataType:="base64Binary")> _
        Public X509Certificate() As Byte
    End Class

    ''' <summary>
    ''' Encryption info as used inside DataTransfer; it only adds the authenticate attribute to the
    ''' base info.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class DataTransferRequestTypeDataEncryptionInfo
        Inherits DataEncryptionInfoType

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public authenticate As Boolean = True
    End Class

    ''' <summary>
    ''' Data transfer section holding encryption info, signature data and order data, each created
    ''' lazily by its property.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataTransferRequestType", [Namespace]:="http://www.ebics.org/H003"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class DataTransferRequestType
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferRequestTypeDataEncryptionInfo), ElementName:="DataEncryptionInfo", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_DataEncryptionInfo As DataTransferRequestTypeDataEncryptionInfo
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferRequestTypeSignatureData), ElementName:="SignatureData", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_SignatureData As DataTransferRequestTypeSignatureData
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferRequestTypeOrderData), ElementName:="OrderData", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_OrderData As DataTransferRequestTypeOrderData
        ''' <summary>
        ''' Unmatched child elements are kept here on read and written back on write.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

        ''' <summary>
        ''' Reading DataEncryptionInfo creates an empty info object whose EncryptionPubKeyDigest and
        ''' TransactionKey stay Nothing until set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DataEncryptionInfo() As DataTransferRequestTypeDataEncryptionInfo
            Get
                If Me.Obj_DataEncryptionInfo Is Nothing Then
                    Me.Obj_DataEncryptionInfo = New DataTransferRequestTypeDataEncryptionInfo
                End If
                Return Me.Obj_DataEncryptionInfo
            End Get
            Set(ByVal Value As DataTransferRequestTypeDataEncryptionInfo)
                Me.Obj_DataEncryptionInfo = Value
            End Set
        End Property
        ''' <summary>
        ''' Reading SignatureData creates an instance with authenticate already True, so the element
        ''' appears with that attribute even when no signature bytes are set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SignatureData() As DataTransferRequestTypeSignatureData
            Get
                If Me.Obj_SignatureData Is Nothing Then
                    Me.Obj_SignatureData = New DataTransferRequestTypeSignatureData
                End If
                Return Me.Obj_SignatureData
            End Get
            Set(ByVal Value As DataTransferRequestTypeSignatureData)
                Me.Obj_SignatureData = Value
            End Set
        End Property
        ''' <summary>
        ''' Reading OrderData on a request with no payload still emits an OrderData element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property OrderData() As DataTransferRequestTypeOrderData
            Get
                If Me.Obj_OrderData Is Nothing Then
                    Me.Obj_OrderData = New DataTransferRequestTypeOrderData
                End If
                Return Me.Obj_OrderData
            End Get
            Set(ByVal Value As DataTransferRequestTypeOrderData)
                Me.Obj_OrderData = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Base encryption info. XmlInclude registers the DataTransfer subclass so that it can be
    ''' written where this base type is declared.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataTransferRequestTypeDataEncryptionInfo))> _
    Public Class DataEncryptionInfoType

        ''' <summary>
        ''' No mapping attribute, so it is written as an element named EncryptionPubKeyDigest while
        ''' not Nothing.
        ''' </summary>
        Public EncryptionPubKeyDigest As DataEncryptionInfoTypeEncryptionPubKeyDigest
        ''' <summary>
        ''' Symmetric key bytes written as base64 text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public TransactionKey() As Byte
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class DataEncryptionInfoTypeEncryptionPubKeyDigest
        Inherits PubKeyDigestType

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Version As String
    End Class

    ''' <summary>
    ''' Account description. Items holds the account number choice and Items1 the bank code choice;
    ''' XmlInclude registers PreValidationAccountAuthType as a subclass.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreValidationAccountAuthType))> _
    Public Class AccountType

        ''' <summary>
        ''' Each array entry is written under the element name that matches its runtime type: an
        ''' AccountTypeAccountNumber entry becomes AccountNumber, and an
        ''' AccountTypeNationalAccountNumber entry becomes NationalAccountNumber. An entry of any
        ''' other type makes serialization fail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AccountTypeAccountNumber)), _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AccountTypeNationalAccountNumber))> _
        Public Items() As Object
        ''' <summary>
        ''' Same choice mechanism for bank codes: AccountTypeNationalBankCode maps to
        ''' NationalBankCode, and AccountTypeBankCode maps to BankCode.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AccountTypeNationalBankCode)), _
         System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AccountTypeBankCode))> _
        Public Items1() As Object
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public AccountHolder As String
        ''' <summary>
        ''' Same EUR default as AmountType: the attribute is omitted for "EUR" and written for any
        ''' other currency.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), System.ComponentModel.DefaultValueAttribute("EUR")> _
        Public Currency As String
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Description As String

        ''' <summary>
        ''' Seeds EUR, so an account read from XML without a Currency attribute ends up with EUR.
        ''' This matches the DefaultValue that suppresses the attribute on write.
        ''' </summary>
        Sub New()
            Currency = "EUR"
        End Sub

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AccountTypeAccountNumber

        ''' <summary>
        ''' DefaultValue False means the international attribute is written only when it is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(False)> _
        Public international As Boolean
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
        Public Value As String

        ''' <summary>
        ''' Sets the same value the DefaultValue declares, so an absent attribute reads back as
        ''' False.
        ''' </summary>
        Sub New()
            international = False
        End Sub
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AccountTypeNationalAccountNumber

        ''' <summary>
        ''' Token attribute naming the format of the national number; omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(dataType:="token")> _
        Public format As String
        <System.Xml.Serialization.XmlTextAttribute(dataType:="normalizedString")> _
        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AccountTypeNationalBankCode

        ''' <summary>
        ''' Token attribute naming the format of the national bank code; omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(dataType:="token")> _
        Public format As String
        <System.Xml.Serialization.XmlTextAttribute(dataType:="normalizedString")> _
        Public Value As String
    End Class

    ''' <summary>
    ''' Account authorisation used in pre-validation: an account plus an Amount element. It inherits
    ''' the EUR currency default and the choice arrays from AccountType.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class PreValidationAccountAuthType
        Inherits AccountType

        ''' <summary>
        ''' No mapping attribute; written as an Amount element when not Nothing, with its own EUR
        ''' default on the Currency attribute.
        ''' </summary>
        Public Amount As AmountType
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class ebicsRequestHeader

        ''' <summary>
        ''' Serialized as the element named static in H003, holding the StaticHeaderType fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(StaticHeaderType), ElementName:="static", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_static As StaticHeaderType
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(MutableHeaderType), ElementName:="mutable", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_mutable As MutableHeaderType
        ''' <summary>
        ''' No DefaultValue is declared, so authenticate="true" appears on every serialized header
        ''' unless cleared.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public authenticate As Boolean = True

        ''' <summary>
        ''' Brackets are needed because Static is a Visual Basic keyword. The getter creates the
        ''' static part on first read, and that creation runs the StaticHeaderType constructor with
        ''' its seeded values.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property [static]() As StaticHeaderType

            Get
                If Me.Obj_static Is Nothing Then
                    Me.Obj_static = New StaticHeaderType
                End If
                Return Me.Obj_static
            End Get
            Set(ByVal Value As StaticHeaderType)
                Me.Obj_static = Value
            End Set
        End Property
        ''' <summary>
        ''' Lazy creation like static; reading mutable makes the mutable element appear.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property mutable() As MutableHeaderType

            Get
                If Me.Obj_mutable Is Nothing Then
                    Me.Obj_mutable = New MutableHeaderType
                End If
                Return Me.Obj_mutable
            End Get
            Set(ByVal Value As MutableHeaderType)
                Me.Obj_mutable = Value
            End Set
        End Property

        Sub New()
            authenticate = True
        End Sub
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AccountTypeBankCode

        ''' <summary>
        ''' Written only when True, because of DefaultValue False.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(False)> _
        Public international As Boolean
        ''' <summary>
        ''' Optional token prefix attribute, omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Prefix As String
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
        Public Value As String

        Sub New()
            international = False
        End Sub
    End Class

    ''' <summary>
    ''' Base pre-validation request. XmlInclude registers the body subclass so it can be written
    ''' where this base type is declared.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ebicsRequestBodyPreValidation))> _
    Public Class PreValidationRequestType

        ''' <summary>
        ''' Digest bytes written as base64 element text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(dataType:="base64Binary")> _
        Public DataDigest() As Byte
        ''' <summary>
        ''' The array is written as repeated AccountAuthorisation elements without a wrapper
        ''' element, one per entry. Nothing writes no elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountAuthorisation")> _
        Public AccountAuthorisation() As PreValidationAccountAuthType

        ''' <summary>
        ''' Unmatched child elements are collected here on read and written back on write.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class ebicsRequestBodyPreValidation
        Inherits PreValidationRequestType

        ''' <summary>
        ''' Always written, because no DefaultValue is declared.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public authenticate As Boolean = True
    End Class

    ''' <summary>
    ''' Root class. XmlRoot places the ebicsRequest element in the H002 namespace, while the header,
    ''' AuthSignature and body elements are bound to H003.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class ebicsRequest

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsRequestHeader), ElementName:="header", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_header As ebicsRequestHeader
        ''' <summary>
        ''' Authentication signature bytes written as base64. The property does not create them, so
        ''' the element is absent until assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AuthSignature", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_AuthSignature() As Byte
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsRequestBody), ElementName:="body", IsNullable:=False, [Namespace]:="http://www.ebics.org/H003"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public Obj_body As ebicsRequestBody
        ''' <summary>
        ''' Protocol version as a token attribute; omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Version As String
        ''' <summary>
        ''' positiveInteger held as a String, so the value is written without a range check.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")> _
        Public Revision As String
        ''' <summary>
        ''' Captures attributes on the root that match no declared member and writes them back on
        ''' serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public AnyAttr() As System.Xml.XmlAttribute

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property header() As ebicsRequestHeader

            Get
                ' Creating the header here also sets its authenticate flag to True through the
                ' header constructor.
                If Me.Obj_header Is Nothing Then
                    Me.Obj_header = New ebicsRequestHeader
                End If
                Return Me.Obj_header
            End Get
            Set(ByVal Value As ebicsRequestHeader)
                Me.Obj_header = Value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AuthSignature() As Byte()
            Get
                Return Me.Obj_AuthSignature
            End Get
            Set(ByVal Value() As Byte)
                Me.Obj_AuthSignature = Value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property body() As ebicsRequestBody

            Get
                ' Lazy creation; reading body adds a body element even before any section is
                ' filled.
                If Me.Obj_body Is Nothing Then
                    Me.Obj_body = New ebicsRequestBody
                End If
                Return Me.Obj_body
            End Get
            Set(ByVal Value As ebicsRequestBody)
                Me.Obj_body = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Segment number of the mutable header. With lastSegment True and Value "2", it writes
    ''' lastSegment="true" with text 2; with lastSegment False, the attribute is omitted because of
    ''' the DefaultValue.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class MutableHeaderTypeSegmentNumber

        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(False)> _
        Public lastSegment As Boolean
        ''' <summary>
        ''' positiveInteger kept as a String, so "0" or non-numeric text would be written unchecked.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(dataType:="positiveInteger")> _
        Public Value As String

        ''' <summary>
        ''' Matches the DefaultValue, so a segment number read without the attribute has lastSegment
        ''' False.
        ''' </summary>
        Sub New()
            lastSegment = False
        End Sub
    End Class

End Namespace
