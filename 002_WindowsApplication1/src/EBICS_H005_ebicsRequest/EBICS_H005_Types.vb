' Defines the XML-serializable object model for an EBICS H005 request in the urn:org:ebics:H005
' namespace. The tree runs from the ebicsRequest root through its header (static and mutable
' parts), an optional authentication signature and the body, down to order parameters, encryption
' info and date ranges. Callers build the tree and pass the root to XmlSerializer, which maps each
' property to an element, attribute or text node according to its attributes, and reads documents
' back the same way. Some getters create an empty child on first read, so touching header, body,
' static, mutable and a few others is enough to make those elements appear; properties without
' that lazy creation stay Nothing and are left out. The root carries default Version and Revision
' values and a fixed xsi:schemaLocation, and the wildcard members keep unknown elements and
' attributes through a read-then-write round trip.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace EBICS_H005_ebicsRequest
    
    ''' <summary>
    ''' Serializes as the ebicsRequest root element in the H005 namespace. Its child elements take
    ''' the property names header, AuthSignature and body, and the root element itself carries the
    ''' Version, Revision, schemaLocation and any extra attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class ebicsRequest
        
        ''' <summary>
        ''' Filled on demand by the header getter, so a new request gets an empty header the first
        ''' time anything reads it, the serializer included.
        ''' </summary>
        Private headerField As ebicsRequestHeader
        
        ''' <summary>
        ''' Has no lazy creation: it stays Nothing until assigned, and XmlSerializer skips Nothing
        ''' references, so the AuthSignature element is absent from the output until a caller sets
        ''' it.
        ''' </summary>
        Private authSignatureField As SignatureType
        
        Private bodyField As ebicsRequestBody
        
        ''' <summary>
        ''' Set for every new instance, so a freshly built request serializes Version="H005" without
        ''' any caller action. On deserialization the value is replaced only if the incoming root
        ''' has the attribute.
        ''' </summary>
        Private versionField As String = "H005"
        
        ''' <summary>
        ''' Default revision written on every new request unless a caller overwrites it. It is kept
        ''' as text, so the caller supplies the digits directly.
        ''' </summary>
        Private revisionField As String = "1"
        
        ''' <summary>
        ''' Backing store for the wildcard attribute slot. It receives root attributes that match no
        ''' other member when a document is read.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Public Property header() As ebicsRequestHeader
            Get
                ' Lazy creation means this getter never returns Nothing. Assigning Nothing and
                ' then reading again yields a new, empty header rather than a null.
                If (Me.headerField Is Nothing) Then
                    Me.headerField = New ebicsRequestHeader
                End If
                Return Me.headerField
            End Get
            Set
                ' Replaces the whole header object. Fields already set on the old instance are not
                ' carried over.
                Me.headerField = value
            End Set
        End Property
        
        Public Property AuthSignature() As SignatureType
            Get
                Return Me.authSignatureField
            End Get
            Set
                Me.authSignatureField = value
            End Set
        End Property
        
        Public Property body() As ebicsRequestBody
            Get
                If (Me.bodyField Is Nothing) Then
                    ' Same lazy pattern as header: reading body on a new request creates an empty
                    ' body element, which then appears in the output even if it is never filled.
                    Me.bodyField = New ebicsRequestBody
                End If
                Return Me.bodyField
            End Get
            Set
                Me.bodyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The token data type makes XmlSerializer treat the string as an xs:token; the value
        ''' itself is written as held.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Declared as a positiveInteger attribute but held as a String, so no numeric conversion
        ''' happens in this class. The caller keeps the text in that form.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Revision() As String
            Get
                Return Me.revisionField
            End Get
            Set
                Me.revisionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' On read, XmlSerializer puts here every root attribute that no other member claims. On
        ''' write, the array is emitted again, so extra attributes survive a load-and-save cycle.
        ''' Nothing means none.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property

        ''' <summary>
        ''' Writes xsi:schemaLocation in the XML Schema instance namespace. The empty setter is
        ''' required because XmlSerializer only handles read-write properties. Any incoming value is
        ''' discarded on read, while the getter always supplies the fixed text on write.
        ''' </summary>
        <XmlAttribute("schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
             Public Property XSDSchemaLocation() As String
            Get
                ' Follows the schemaLocation pair syntax: the namespace URI, a space, then the
                ' schema file name used to check that namespace.
                Return "urn:org:ebics:H005 ebics_request_H005.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Contents of the header element. The static and mutable parts are both created lazily, so
    ''' reading them never gives Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class ebicsRequestHeader
        
        Private staticField As StaticHeaderType
        
        Private mutableField As MutableHeaderType
        
        ''' <summary>
        ''' Defaults to true. A Boolean is a value type and has no DefaultValue or Specified
        ''' companion here, so the serializer always writes authenticate="true" or "false".
        ''' </summary>
        Private authenticateField As Boolean = true
        
        ''' <summary>
        ''' Bracketed because Static is a Visual Basic keyword. The brackets are not part of the
        ''' name, so the element is still written as static.
        ''' </summary>
        Public Property [static]() As StaticHeaderType
            Get
                If (Me.staticField Is Nothing) Then
                    Me.staticField = New StaticHeaderType
                End If
                Return Me.staticField
            End Get
            Set
                Me.staticField = value
            End Set
        End Property
        
        Public Property mutable() As MutableHeaderType
            Get
                ' Lazily created like static: after any read, the mutable element is always
                ' present in the output, even when empty.
                If (Me.mutableField Is Nothing) Then
                    Me.mutableField = New MutableHeaderType
                End If
                Return Me.mutableField
            End Get
            Set
                Me.mutableField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property authenticate() As Boolean
            Get
                Return Me.authenticateField
            End Get
            Set
                Me.authenticateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Contents of the body element. Only the X509Data child is in the xmldsig namespace;
    ''' everything else stays in the H005 namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class ebicsRequestBody
        
        ''' <summary>
        ''' Stays Nothing unless a caller assigns it, so the X509Data element is written only for
        ''' requests that set it.
        ''' </summary>
        Private x509DataField As X509DataType
        
        Private transferReceiptField As ebicsRequestBodyTransferReceipt
        
        Private dataTransferField As DataTransferRequestType
        
        ''' <summary>
        ''' Holds the PreValidation entries exposed through Items.
        ''' </summary>
        Private itemsField() As Object
        
        ''' <summary>
        ''' Overrides the namespace so this child is serialized as a dsig element, not an H005 one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
        Public Property X509Data() As X509DataType
            Get
                Return Me.x509DataField
            End Get
            Set
                Me.x509DataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each array element is written as a sibling PreValidation element with no wrapper. Only
        ''' ebicsRequestBodyPreValidation instances are mapped, and XmlSerializer throws when it
        ''' meets any other type in the array. A Nothing array writes no PreValidation elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PreValidation", GetType(ebicsRequestBodyPreValidation))>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Not lazy: a body used for another purpose, for example one that carries only a
        ''' TransferReceipt, keeps DataTransfer as Nothing and omits the element.
        ''' </summary>
        Public Property DataTransfer() As DataTransferRequestType
            Get
                Return Me.dataTransferField
            End Get
            Set
                Me.dataTransferField = value
            End Set
        End Property
        
        Public Property TransferReceipt() As ebicsRequestBodyTransferReceipt
            Get
                Return Me.transferReceiptField
            End Get
            Set
                Me.transferReceiptField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Content of DataTransfer. XmlSerializer writes members in declaration order in practice, so
    ''' reordering these properties changes the element order in the output.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class DataTransferRequestType
        
        ''' <summary>
        ''' Holds AdditionalOrderInfo strings. Each entry becomes its own element.
        ''' </summary>
        Private itemsField() As Object
        
        Private anyField() As System.Xml.XmlElement
        
        Private dataEncryptionInfoField As DataTransferRequestTypeDataEncryptionInfo
        
        Private signatureDataField As DataTransferRequestTypeSignatureData
        
        Private dataDigestField As DataDigestType
        
        ''' <summary>
        ''' Its name differs from the property's, but XmlSerializer uses only the property name, so
        ''' the element is written as OrderData.
        ''' </summary>
        Private dataTransferRequestTypeOrderDataField As DataTransferRequestTypeOrderData
        
        ''' <summary>
        ''' All children of this type start as Nothing and are omitted until set. Callers choose
        ''' which ones a given transfer carries.
        ''' </summary>
        Public Property DataEncryptionInfo() As DataTransferRequestTypeDataEncryptionInfo
            Get
                Return Me.dataEncryptionInfoField
            End Get
            Set
                Me.dataEncryptionInfoField = value
            End Set
        End Property
        
        Public Property SignatureData() As DataTransferRequestTypeSignatureData
            Get
                Return Me.signatureDataField
            End Get
            Set
                Me.signatureDataField = value
            End Set
        End Property
        
        Public Property DataDigest() As DataDigestType
            Get
                Return Me.dataDigestField
            End Get
            Set
                Me.dataDigestField = value
            End Set
        End Property
        
        Public Property OrderData() As DataTransferRequestTypeOrderData
            Get
                Return Me.dataTransferRequestTypeOrderDataField
            End Get
            Set
                Me.dataTransferRequestTypeOrderDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each string in the array becomes a separate AdditionalOrderInfo element of type
        ''' normalizedString. Strings are the only mapped type, so other objects in the array make
        ''' serialization throw.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AdditionalOrderInfo", GetType(String), DataType:="normalizedString")>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Catches elements that no named member matches when reading, and writes them back after
        ''' the named children when serializing.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Inherits the encryption-info elements and adds only the authenticate attribute, so the
    ''' DataEncryptionInfo element carries both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class DataTransferRequestTypeDataEncryptionInfo
        Inherits DataEncryptionInfoType
        
        ''' <summary>
        ''' As in the header, the value is always written because it is a Boolean with no omission
        ''' mechanism.
        ''' </summary>
        Private authenticateField As Boolean = true
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property authenticate() As Boolean
            Get
                Return Me.authenticateField
            End Get
            Set
                Me.authenticateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Shared content for data encryption: the digest of the encryption public key, the transaction
    ''' key bytes, and a wildcard for extra elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class DataEncryptionInfoType
        
        Private encryptionPubKeyDigestField As DataEncryptionInfoTypeEncryptionPubKeyDigest
        
        Private transactionKeyField() As Byte
        
        Private anyField() As System.Xml.XmlElement
        
        Public Property EncryptionPubKeyDigest() As DataEncryptionInfoTypeEncryptionPubKeyDigest
            Get
                ' Reading this property always creates the digest element if it is missing, so a
                ' serialized DataEncryptionInfo always contains an EncryptionPubKeyDigest child.
                If (Me.encryptionPubKeyDigestField Is Nothing) Then
                    Me.encryptionPubKeyDigestField = New DataEncryptionInfoTypeEncryptionPubKeyDigest
                End If
                Return Me.encryptionPubKeyDigestField
            End Get
            Set
                Me.encryptionPubKeyDigestField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Byte array with base64Binary is written as base64 text, and base64 text is decoded
        ''' back to bytes on read. For example, three bytes encode to four characters. Nothing omits
        ''' the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property TransactionKey() As Byte()
            Get
                Return Me.transactionKeyField
            End Get
            Set
                Me.transactionKeyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Wildcard for extra elements after TransactionKey. Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds a Version attribute to the inherited public-key digest content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class DataEncryptionInfoTypeEncryptionPubKeyDigest
        Inherits PubKeyDigestType
        
        ''' <summary>
        ''' Has no default: while it is Nothing, XmlSerializer omits the Version attribute entirely.
        ''' </summary>
        Private versionField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Contents of the static header. None of its children are lazily created, so each element
    ''' appears only after a caller assigns it. Strings that are Nothing are omitted, and empty
    ''' strings produce empty elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class StaticHeaderType
        
        Private hostIDField As String
        
        Private nonceField As String
        
        Private timestampField As String
        
        Private itemsElementNameField() As ItemsChoiceType3
        
        Private partnerIDField As String
        
        Private userIDField As String
        
        Private productField As StaticHeaderTypeProduct
        
        Private orderDetailsField As StaticHeaderOrderDetailsType
        
        Private bankPubKeyDigestsField As StaticHeaderTypeBankPubKeyDigests
        
        Private securityMediumField As String
        
        Private numSegmentsField As String
        
        Private transactionIDField As String
        
        ''' <summary>
        ''' Written as xs:token. The string passes through unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property HostID() As String
            Get
                Return Me.hostIDField
            End Get
            Set
                Me.hostIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held as text. This class neither generates nor checks it; the caller supplies a value in
        ''' whatever form the receiver expects.
        ''' </summary>
        Public Property Nonce() As String
            Get
                Return Me.nonceField
            End Get
            Set
                Me.nonceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A String, not a Date, so the serializer does no date formatting. Whatever text the
        ''' caller assigns is written verbatim.
        ''' </summary>
        Public Property Timestamp() As String
            Get
                Return Me.timestampField
            End Get
            Set
                Me.timestampField = value
            End Set
        End Property
        
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set
                Me.partnerIDField = value
            End Set
        End Property
        
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Non-lazy, like the other complex children here: the Product element is omitted until a
        ''' caller sets it.
        ''' </summary>
        Public Property Product() As StaticHeaderTypeProduct
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stays Nothing until assigned. Once set, its AdminOrderType child is created lazily on
        ''' read.
        ''' </summary>
        Public Property OrderDetails() As StaticHeaderOrderDetailsType
            Get
                Return Me.orderDetailsField
            End Get
            Set
                Me.orderDetailsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Once assigned, reading its Authentication and Encryption children creates them, but
        ''' Signature stays optional.
        ''' </summary>
        Public Property BankPubKeyDigests() As StaticHeaderTypeBankPubKeyDigests
            Get
                Return Me.bankPubKeyDigestsField
            End Get
            Set
                Me.bankPubKeyDigestsField = value
            End Set
        End Property
        
        Public Property SecurityMedium() As String
            Get
                Return Me.securityMediumField
            End Get
            Set
                Me.securityMediumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String, so the count is written as the text given, with no numeric check in
        ''' this class.
        ''' </summary>
        Public Property NumSegments() As String
            Get
                Return Me.numSegmentsField
            End Get
            Set
                Me.numSegmentsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Omitted while Nothing, so a request that has no transaction identifier simply has no
        ''' TransactionID element.
        ''' </summary>
        Public Property TransactionID() As String
            Get
                Return Me.transactionIDField
            End Get
            Set
                Me.transactionIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups the bank key digests. Two of the three children are created on read and one is not,
    ''' which decides which elements appear by default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class StaticHeaderTypeBankPubKeyDigests
        
        Private authenticationField As StaticHeaderTypeBankPubKeyDigestsAuthentication
        
        Private encryptionField As StaticHeaderTypeBankPubKeyDigestsEncryption
        
        Private signatureField As StaticHeaderTypeBankPubKeyDigestsSignature
        
        Public Property Authentication() As StaticHeaderTypeBankPubKeyDigestsAuthentication
            Get
                ' Reading Authentication creates it, so the Authentication element is always
                ' present once this object is serialized.
                If (Me.authenticationField Is Nothing) Then
                    Me.authenticationField = New StaticHeaderTypeBankPubKeyDigestsAuthentication
                End If
                Return Me.authenticationField
            End Get
            Set
                Me.authenticationField = value
            End Set
        End Property
        
        Public Property Encryption() As StaticHeaderTypeBankPubKeyDigestsEncryption
            Get
                ' Same lazy creation as Authentication: Encryption is always written once its
                ' parent exists.
                If (Me.encryptionField Is Nothing) Then
                    Me.encryptionField = New StaticHeaderTypeBankPubKeyDigestsEncryption
                End If
                Return Me.encryptionField
            End Get
            Set
                Me.encryptionField = value
            End Set
        End Property
        
        Public Property Signature() As StaticHeaderTypeBankPubKeyDigestsSignature
            Get
                ' Not lazily created, unlike the two siblings above, so the Signature digest
                ' element appears only when explicitly assigned.
                Return Me.signatureField
            End Get
            Set
                Me.signatureField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Authentication key digest: the inherited digest content plus an optional Version attribute
    ''' that is left out while Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class StaticHeaderTypeBankPubKeyDigestsAuthentication
        Inherits PubKeyDigestType
        
        Private versionField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as the authentication digest, written under the Encryption element instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class StaticHeaderTypeBankPubKeyDigestsEncryption
        Inherits PubKeyDigestType
        
        Private versionField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape again, written under Signature. Its parent does not create it, so it exists only
    ''' when assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class StaticHeaderTypeBankPubKeyDigestsSignature
        Inherits PubKeyDigestType
        
        Private versionField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Order details inside the static header. AdminOrderType is always produced on read, while
    ''' each kind of order parameter is written only when a caller sets it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class StaticHeaderOrderDetailsType
        
        Private adminOrderTypeField As StaticHeaderOrderDetailsTypeAdminOrderType
        
        Private orderIDField As String
        
        Private btuOrderParamsField As BTUParamsType
        
        Private btdOrderParamsField As BTDParamsType
        
        Private standardOrderParamsField As StandardOrderParamsType
        
        Public Property AdminOrderType() As StaticHeaderOrderDetailsTypeAdminOrderType
            Get
                ' Lazy creation: reading OrderDetails.AdminOrderType never yields Nothing, so the
                ' element is always written, possibly empty.
                If (Me.adminOrderTypeField Is Nothing) Then
                    Me.adminOrderTypeField = New StaticHeaderOrderDetailsTypeAdminOrderType
                End If
                Return Me.adminOrderTypeField
            End Get
            Set
                Me.adminOrderTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Token-typed and optional: it is omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set this, BTDOrderParams or StandardOrderParams to match the order. Each is written
        ''' under its own property-named element, and any left as Nothing is omitted.
        ''' </summary>
        Public Property BTUOrderParams() As BTUParamsType
            Get
                Return Me.btuOrderParamsField
            End Get
            Set
                Me.btuOrderParamsField = value
            End Set
        End Property
        
        Public Property BTDOrderParams() As BTDParamsType
            Get
                Return Me.btdOrderParamsField
            End Get
            Set
                Me.btdOrderParamsField = value
            End Set
        End Property
        
        Public Property StandardOrderParams() As StandardOrderParamsType
            Get
                Return Me.standardOrderParamsField
            End Get
            Set
                Me.standardOrderParamsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the admin order type as the text of its element, not as a child element or attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class StaticHeaderOrderDetailsTypeAdminOrderType
        
        Private valueField As String
        
        ''' <summary>
        ''' XmlText puts Value directly inside the element, so a Value of "ABC" serializes as
        ''' &lt;AdminOrderType&gt;ABC&lt;/AdminOrderType&gt;. Nothing gives an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Per-step header data: the transaction phase, an optional segment number and a wildcard for
    ''' extra elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class MutableHeaderType
        
        Private transactionPhaseField As TransactionPhaseType
        
        ''' <summary>
        ''' Not lazily created, so SegmentNumber is written only when a caller sets it.
        ''' </summary>
        Private segmentNumberField As MutableHeaderTypeSegmentNumber
        
        Private anyField() As System.Xml.XmlElement
        
        Public Property TransactionPhase() As TransactionPhaseType
            Get
                Return Me.transactionPhaseField
            End Get
            Set
                Me.transactionPhaseField = value
            End Set
        End Property
        
        Public Property SegmentNumber() As MutableHeaderTypeSegmentNumber
            Get
                Return Me.segmentNumberField
            End Get
            Set
                Me.segmentNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Wildcard for extra elements after the named children, kept through a read and write.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract base for the two transfer parameter types below. The XmlInclude entries tell
    ''' XmlSerializer about both subclasses, so they can be serialized where the base type is
    ''' declared and restored on read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BTUParamsType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BTDParamsType)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public MustInherit Class BTFParamsTyp
        
        ''' <summary>
        ''' Created lazily by the Service getter, so every serialized parameter set contains a
        ''' Service element.
        ''' </summary>
        Private serviceField As RestrictedServiceType
        
        Private signatureFlagField As String
        
        Private dateRangeField As DateRangeType
        
        ''' <summary>
        ''' Written as repeated Parameter elements with no wrapper, one per array entry. Nothing
        ''' writes none.
        ''' </summary>
        Private parameterField() As Parameter
        
        Private fileNameField As String
        
        Public Property Service() As RestrictedServiceType
            Get
                If (Me.serviceField Is Nothing) Then
                    Me.serviceField = New RestrictedServiceType
                End If
                Return Me.serviceField
            End Get
            Set
                Me.serviceField = value
            End Set
        End Property
        
        Public Property SignatureFlag() As String
            Get
                Return Me.signatureFlagField
            End Get
            Set
                Me.signatureFlagField = value
            End Set
        End Property
        
        Public Property DateRange() As DateRangeType
            Get
                Return Me.dateRangeField
            End Get
            Set
                Me.dateRangeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Parameter")> _
            Public Property Parameter() As Parameter()
            Get
                Return Me.parameterField
            End Get
            Set
                Me.parameterField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as an attribute on the parameter element, not as a child element. Nothing
        ''' omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
            Public Property fileName() As String
            Get
                Return Me.fileNameField
            End Get
            Set
                Me.fileNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no members. It differs from BTUParamsType only in its XmlRoot name, which is used when
    ''' an instance is serialized on its own rather than inside OrderDetails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("BTDOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class BTDParamsType
        Inherits BTFParamsTyp
        
    End Class
    
    ''' <summary>
    ''' Adds no members. Inside OrderDetails it is written under the BTUOrderParams property
    ''' element; as a standalone root it uses the XmlRoot name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("BTUOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class BTUParamsType
        Inherits BTFParamsTyp
        
    End Class
    
    ''' <summary>
    ''' Start and End are value types, so both are always written, including the default Date when a
    ''' caller never sets them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class DateRangeType
        
        Private startField As Date
        
        Private endField As Date
        
        ''' <summary>
        ''' The date data type writes only the calendar date, for example yyyy-MM-dd. Any time of
        ''' day held in the value is dropped on serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set
                Me.startField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set
                Me.endField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Standard order parameters with an optional date range. While the range is Nothing, the
    ''' DateRange element is omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("StandardOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class StandardOrderParamsType
        
        Private dateRangeField As StandardOrderParamsTypeDateRange
        
        Public Property DateRange() As StandardOrderParamsTypeDateRange
            Get
                Return Me.dateRangeField
            End Get
            Set
                Me.dateRangeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout as DateRangeType but an anonymous nested type. Both dates are always written,
    ''' with the time part dropped.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class StandardOrderParamsTypeDateRange
        
        Private startField As Date
        
        Private endField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set
                Me.startField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set
                Me.endField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Parameter element with repeated ServiceFilter entries and a wildcard. XmlRoot lets it be
    ''' serialized as a standalone root element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVZOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class HVZOrderParamsType
        
        Private serviceFilterField() As ServiceType
        
        Private anyField() As System.Xml.XmlElement
        
        ''' <summary>
        ''' Each ServiceType becomes its own ServiceFilter element. A Nothing array writes no
        ''' filters.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ServiceFilter")>  _
        Public Property ServiceFilter() As ServiceType()
            Get
                Return Me.serviceFilterField
            End Get
            Set
                Me.serviceFilterField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout as HVZOrderParamsType. Only the root element name differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVUOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class HVUOrderParamsType
        
        Private serviceFilterField() As ServiceType
        
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute("ServiceFilter")>  _
        Public Property ServiceFilter() As ServiceType()
            Get
                Return Me.serviceFilterField
            End Get
            Set
                Me.serviceFilterField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries flags as attributes on one element, plus a wildcard slot for extra attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTOrderFlagsType
        
        Private completeOrderDataField As Boolean
        
        Private fetchLimitField As String
        
        Private fetchOffsetField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' A Boolean with no default initializer, so it starts false and is always written as an
        ''' attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property completeOrderData() As Boolean
            Get
                Return Me.completeOrderDataField
            End Get
            Set
                Me.completeOrderDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held as text with the nonNegativeInteger data type. Nothing omits the attribute, and any
        ''' non-Nothing string is supplied as the caller gave it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
        Public Property fetchLimit() As String
            Get
                Return Me.fetchLimitField
            End Get
            Set
                Me.fetchLimitField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
        Public Property fetchOffset() As String
            Get
                Return Me.fetchOffsetField
            End Get
            Set
                Me.fetchOffsetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Collects attributes not matched by the three named flags on read, and emits them again
        ''' on write.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
End Namespace
