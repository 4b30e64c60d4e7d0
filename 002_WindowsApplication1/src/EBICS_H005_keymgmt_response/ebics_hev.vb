' Maps XML order-data documents in the urn:org:ebics:H005 namespace onto plain classes that
' System.Xml.Serialization.XmlSerializer reads and writes. Each class keeps private fields behind
' get/set properties, and the attributes on those properties decide element or attribute
' placement, names, XML schema data types and namespaces. The classes marked XmlRoot are where a
' serializer starts: their properties hold the other classes, so one Deserialize call fills the
' whole object tree and one Serialize call writes it back out. Optional values use either a
' companion Specified flag or a DefaultValue paired with a field initializer, and Any/AnyAttr
' arrays keep elements or attributes that no named property maps. No member checks or converts
' values, so every rule beyond the attributes is left to callers.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace EBICS_H005_keymgmt_response
    ''' <summary>
    ''' Holds one permission entry: optional order type, service, account and maximum amount
    ''' elements, plus an authorisation level written as an XML attribute. It has no XmlRoot, so a
    ''' serializer built directly for this class would use the class name as the root element name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class UserPermissionType

        Private adminOrderTypeField As String

        Private serviceField As RestrictedServiceType

        Private accountIDField As String

        Private maxAmountField As AmountType

        ''' <summary>
        ''' Receives every child element that matches none of the named properties, so unknown
        ''' extension elements are kept on a read-write round trip instead of being dropped.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        Private authorisationLevelField As AuthorisationLevelType

        ''' <summary>
        ''' The enum field can never be Nothing, so this flag alone records whether the
        ''' AuthorisationLevel attribute exists: the serializer sets it True on read when the
        ''' attribute is present and writes the attribute only while it is True.
        ''' </summary>
        Private authorisationLevelFieldSpecified As Boolean

        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' DataType token marks the text as xs:token in the XML; the setter accepts any string and
        ''' does no whitespace checking, so callers supply already-tokenised text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property AdminOrderType() As String
            Get
                Return Me.adminOrderTypeField
            End Get
            Set(ByVal value As String)
                Me.adminOrderTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Reference-typed elements such as this one are left out entirely on write when the
        ''' property is Nothing, and stay Nothing after a read when the element is absent.
        ''' </summary>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property AccountID() As String
            Get
                Return Me.accountIDField
            End Get
            Set(ByVal value As String)
                Me.accountIDField = value
            End Set
        End Property

        Public Property MaxAmount() As AmountType
            Get
                Return Me.maxAmountField
            End Get
            Set(ByVal value As AmountType)
                Me.maxAmountField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute on the permission element, but only when
        ''' AuthorisationLevelSpecified is True; assigning a level here does not set that flag.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property AuthorisationLevel() As AuthorisationLevelType
            Get
                Return Me.authorisationLevelField
            End Get
            Set(ByVal value As AuthorisationLevelType)
                Me.authorisationLevelField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag out of the XML. Example: setting AuthorisationLevel to a value
        ''' while the flag stays False writes no attribute, and the value is lost on read-back.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property AuthorisationLevelSpecified() As Boolean
            Get
                Return Me.authorisationLevelFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.authorisationLevelFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Collects attributes that match no named property, for instance attributes from other
        ''' namespaces, so they are written back unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Root class for the HPBResponseOrderData element, grouping three public-key info blocks and a
    ''' host identifier. The root element name and namespace come from XmlRoot, so renaming the
    ''' class leaves the XML unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HPBResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HPBResponseOrderDataType

        Private authenticationPubKeyInfoField As AuthenticationPubKeyInfoType

        Private encryptionPubKeyInfoField As EncryptionPubKeyInfoType

        Private signaturePubKeyInfoField As SignaturePubKeyInfoType

        Private hostIDField As String

        Private anyField() As System.Xml.XmlElement

        Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
            Get
                Return Me.authenticationPubKeyInfoField
            End Get
            Set(ByVal value As AuthenticationPubKeyInfoType)
                Me.authenticationPubKeyInfoField = value
            End Set
        End Property

        Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
            Get
                Return Me.encryptionPubKeyInfoField
            End Get
            Set(ByVal value As EncryptionPubKeyInfoType)
                Me.encryptionPubKeyInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.ebics.org/S002")>
        Public Property SignaturePubKeyInfo() As SignaturePubKeyInfoType
            Get
                Return Me.signaturePubKeyInfoField
            End Get
            Set(ByVal value As SignaturePubKeyInfoType)
                Me.signaturePubKeyInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' HostID is typed xs:token; the string is stored and written as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property HostID() As String
            Get
                Return Me.hostIDField
            End Get
            Set(ByVal value As String)
                Me.hostIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Catches child elements not mapped above so they survive a round trip.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Root class for the HPDResponseOrderData element, split into access parameters and protocol
    ''' parameters. It has no Any member, so unexpected child elements are skipped on read
    ''' (XmlSerializer raises its UnknownElement event) and are missing when the object is written
    ''' again.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HPDResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HPDResponseOrderDataType

        Private accessParamsField As HPDAccessParamsType

        Private protocolParamsField As HPDProtocolParamsType

        Public Property AccessParams() As HPDAccessParamsType
            Get
                Return Me.accessParamsField
            End Get
            Set(ByVal valueParam As HPDAccessParamsType)
                Me.accessParamsField = valueParam
            End Set
        End Property

        Public Property ProtocolParams() As HPDProtocolParamsType
            Get
                Return Me.protocolParamsField
            End Get
            Set(ByVal value As HPDProtocolParamsType)
                Me.protocolParamsField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Describes how to reach the host: one or more URL entries, an institute name and a host
    ''' identifier, with an Any array for extra elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDAccessParamsType

        Private uRLField() As HPDAccessParamsTypeURL

        Private instituteField As String

        Private hostIDField As String

        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' XmlElement on an array flattens it: each entry becomes a repeated URL element directly
        ''' under the parent, with no wrapper element. When a document holds no URL elements the
        ''' array can stay Nothing, so callers check before indexing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("URL")>
        Public Property URL() As HPDAccessParamsTypeURL()
            Get
                Return Me.uRLField
            End Get
            Set(ByVal value As HPDAccessParamsTypeURL())
                Me.uRLField = value
            End Set
        End Property

        ''' <summary>
        ''' normalizedString describes text without tabs or line breaks; the property itself accepts
        ''' any string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>
        Public Property Institute() As String
            Get
                Return Me.instituteField
            End Get
            Set(ByVal value As String)
                Me.instituteField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property HostID() As String
            Get
                Return Me.hostIDField
            End Get
            Set(ByVal value As String)
                Me.hostIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Maps a URL element whose character content is the address and whose optional valid_from
    ''' attribute carries a date-time. AnonymousType means the schema gives this element's type no
    ''' name of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDAccessParamsTypeURL

        Private valid_fromField As Date

        Private valid_fromFieldSpecified As Boolean

        Private valueField As String

        ''' <summary>
        ''' With no DataType, a Date attribute is written and read as xs:dateTime text.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property valid_from() As Date
            Get
                Return Me.valid_fromField
            End Get
            Set(ByVal value As Date)
                Me.valid_fromField = value
            End Set
        End Property

        ''' <summary>
        ''' valid_from has no Nothing state, so this flag says whether the attribute exists: it is
        ''' written only while True and set True on read when present; otherwise valid_from keeps
        ''' Date's default value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property valid_fromSpecified() As Boolean
            Get
                Return Me.valid_fromFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.valid_fromFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText places Value as the element's text content beside the valid_from attribute,
        ''' typed xs:anyURI; the string is not parsed or checked as a URI.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="anyURI")>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Groups the protocol version block and four feature blocks, each of which is a small class
    ''' holding one supported attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDProtocolParamsType

        Private versionField As HPDVersionType

        Private recoveryField As HPDProtocolParamsTypeRecovery

        Private preValidationField As HPDProtocolParamsTypePreValidation

        Private clientDataDownloadField As HPDProtocolParamsTypeClientDataDownload

        Private downloadableOrderDataField As HPDProtocolParamsTypeDownloadableOrderData

        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' Version carries the protocol, authentication, encryption and signature values as
        ''' separate string elements.
        ''' </summary>
        Public Property Version() As HPDVersionType
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As HPDVersionType)
                Me.versionField = value
            End Set
        End Property

        ''' <summary>
        ''' When the Recovery element is absent this property stays Nothing, which differs from an
        ''' element present with supported="false"; callers need to handle both cases.
        ''' </summary>
        Public Property Recovery() As HPDProtocolParamsTypeRecovery
            Get
                Return Me.recoveryField
            End Get
            Set(ByVal value As HPDProtocolParamsTypeRecovery)
                Me.recoveryField = value
            End Set
        End Property

        Public Property PreValidation() As HPDProtocolParamsTypePreValidation
            Get
                Return Me.preValidationField
            End Get
            Set(ByVal value As HPDProtocolParamsTypePreValidation)
                Me.preValidationField = value
            End Set
        End Property

        Public Property ClientDataDownload() As HPDProtocolParamsTypeClientDataDownload
            Get
                Return Me.clientDataDownloadField
            End Get
            Set(ByVal value As HPDProtocolParamsTypeClientDataDownload)
                Me.clientDataDownloadField = value
            End Set
        End Property

        Public Property DownloadableOrderData() As HPDProtocolParamsTypeDownloadableOrderData
            Get
                Return Me.downloadableOrderDataField
            End Get
            Set(ByVal value As HPDProtocolParamsTypeDownloadableOrderData)
                Me.downloadableOrderDataField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds four version strings as plain xs:string elements, so whitespace in them is kept as
    ''' written, plus an Any array for further elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDVersionType

        Private protocolField As String

        Private authenticationField As String

        Private encryptionField As String

        Private signatureField As String

        Private anyField() As System.Xml.XmlElement

        Public Property Protocol() As String
            Get
                Return Me.protocolField
            End Get
            Set(ByVal value As String)
                Me.protocolField = value
            End Set
        End Property

        Public Property Authentication() As String
            Get
                Return Me.authenticationField
            End Get
            Set(ByVal value As String)
                Me.authenticationField = value
            End Set
        End Property

        Public Property Encryption() As String
            Get
                Return Me.encryptionField
            End Get
            Set(ByVal value As String)
                Me.encryptionField = value
            End Set
        End Property

        Public Property Signature() As String
            Get
                Return Me.signatureField
            End Get
            Set(ByVal value As String)
                Me.signatureField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Maps the Recovery feature element; its state is the supported attribute, and AnyAttr keeps
    ''' any other attributes on the element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDProtocolParamsTypeRecovery

        ''' <summary>
        ''' Starts True because the serializer assigns only attributes it finds; a Recovery element
        ''' with no supported attribute therefore reads back as True.
        ''' </summary>
        Private supportedField As Boolean = True

        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' DefaultValue(True) makes the serializer omit the attribute when the value is True.
        ''' Example: False writes supported="false"; True writes nothing and reads back as True
        ''' through the field initializer, so initializer and DefaultValue must stay equal or the
        ''' round trip flips the value.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(True)>
        Public Property supported() As Boolean
            Get
                Return Me.supportedField
            End Get
            Set(ByVal value As Boolean)
                Me.supportedField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Same supported-attribute pattern for the PreValidation feature element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDProtocolParamsTypePreValidation

        ''' <summary>
        ''' True initializer matches DefaultValue(True) below, so an omitted attribute reads back as
        ''' True.
        ''' </summary>
        Private supportedField As Boolean = True

        Private anyAttrField() As System.Xml.XmlAttribute

        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(True)>
        Public Property supported() As Boolean
            Get
                Return Me.supportedField
            End Get
            Set(ByVal value As Boolean)
                Me.supportedField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Same supported-attribute pattern for the ClientDataDownload feature element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDProtocolParamsTypeClientDataDownload

        ''' <summary>
        ''' Initializer and DefaultValue(True) must agree; together they mean only supported="false"
        ''' is ever written.
        ''' </summary>
        Private supportedField As Boolean = True

        Private anyAttrField() As System.Xml.XmlAttribute

        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(True)>
        Public Property supported() As Boolean
            Get
                Return Me.supportedField
            End Get
            Set(ByVal value As Boolean)
                Me.supportedField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Same supported-attribute pattern for the DownloadableOrderData feature element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDProtocolParamsTypeDownloadableOrderData

        ''' <summary>
        ''' Absent attribute means True here, as with the other feature flags.
        ''' </summary>
        Private supportedField As Boolean = True

        Private anyAttrField() As System.Xml.XmlAttribute

        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(True)>
        Public Property supported() As Boolean
            Get
                Return Me.supportedField
            End Get
            Set(ByVal value As Boolean)
                Me.supportedField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Root class for the HTDResponseOrderData element, holding partner and user information plus
    ''' extra elements. The root element name comes from XmlRoot, not from the class name, so the
    ''' XML name is unaffected by the class name's spelling.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HTDResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HTDReponseOrderDataType

        Private partnerInfoField As PartnerInfoType

        Private userInfoField As UserInfoType

        Private anyField() As System.Xml.XmlElement

        Public Property PartnerInfo() As PartnerInfoType
            Get
                Return Me.partnerInfoField
            End Get
            Set(ByVal value As PartnerInfoType)
                Me.partnerInfoField = value
            End Set
        End Property

        Public Property UserInfo() As UserInfoType
            Get
                Return Me.userInfoField
            End Get
            Set(ByVal value As UserInfoType)
                Me.userInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Root class for the HVDResponseOrderData element: a data digest, an optional display file,
    ''' availability flags, a size, a bank signature and the list of signers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVDResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVDResponseOrderDataType

        Private dataDigestField As DataDigestType

        ''' <summary>
        ''' Raw bytes; the Base64 text form exists only in the XML.
        ''' </summary>
        Private displayFileField() As Byte

        Private orderDataAvailableField As Boolean

        Private orderDataSizeField As String

        Private orderDetailsAvailableField As Boolean

        Private bankSignatureField() As Byte

        Private signerInfoField() As SignerInfoType

        Private anyField() As System.Xml.XmlElement

        Public Property DataDigest() As DataDigestType
            Get
                Return Me.dataDigestField
            End Get
            Set(ByVal value As DataDigestType)
                Me.dataDigestField = value
            End Set
        End Property

        ''' <summary>
        ''' base64Binary makes the serializer encode the bytes as Base64 text on write and decode
        ''' them on read; Nothing leaves the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>
        Public Property DisplayFile() As Byte()
            Get
                Return Me.displayFileField
            End Get
            Set(ByVal value As Byte())
                Me.displayFileField = value
            End Set
        End Property

        ''' <summary>
        ''' Boolean elements without a Specified companion are always written, so an unset flag
        ''' appears as false rather than being omitted.
        ''' </summary>
        Public Property OrderDataAvailable() As Boolean
            Get
                Return Me.orderDataAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.orderDataAvailableField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a String even though the type is xs:positiveInteger, so no numeric conversion
        ''' happens here. Example: reading "1024" yields the text "1024", which a caller parses
        ''' before use; the setter does not check that the text is a positive number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>
        Public Property OrderDataSize() As String
            Get
                Return Me.orderDataSizeField
            End Get
            Set(ByVal value As String)
                Me.orderDataSizeField = value
            End Set
        End Property

        Public Property OrderDetailsAvailable() As Boolean
            Get
                Return Me.orderDetailsAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.orderDetailsAvailableField = value
            End Set
        End Property

        ''' <summary>
        ''' Signature bytes, Base64-encoded in the XML the same way as DisplayFile.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>
        Public Property BankSignature() As Byte()
            Get
                Return Me.bankSignatureField
            End Get
            Set(ByVal value As Byte())
                Me.bankSignatureField = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened array: each signer is its own repeated SignerInfo element, and the array may
        ''' stay Nothing when no signer element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SignerInfo")>
        Public Property SignerInfo() As SignerInfoType()
            Get
                Return Me.signerInfoField
            End Get
            Set(ByVal value As SignerInfoType())
                Me.signerInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Maps an element whose text is a Base64 digest and whose SignatureVersion attribute names the
    ''' version it relates to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class DataDigestType

        Private signatureVersionField As String

        Private valueField() As Byte

        ''' <summary>
        ''' SignatureVersion is written as an attribute typed xs:token, and is omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>
        Public Property SignatureVersion() As String
            Get
                Return Me.signatureVersionField
            End Get
            Set(ByVal value As String)
                Me.signatureVersionField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText with base64Binary makes the digest bytes the element's own text content, decoded
        ''' to Byte() on read.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>
        Public Property Value() As Byte()
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Byte())
                Me.valueField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Describes one signer: partner and user identifiers, a display name, a timestamp and a
    ''' permission element, plus extra elements in Any.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class SignerInfoType

        Private partnerIDField As String

        Private userIDField As String

        Private nameField As String

        ''' <summary>
        ''' Date is a value type with no Specified companion, so the Timestamp element is always
        ''' written; an unset field writes Date's default value.
        ''' </summary>
        Private timestampField As Date

        Private permissionField As SignerInfoTypePermission

        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(ByVal value As String)
                Me.userIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as xs:dateTime text since no DataType narrows it.
        ''' </summary>
        Public Property Timestamp() As Date
            Get
                Return Me.timestampField
            End Get
            Set(ByVal value As Date)
                Me.timestampField = value
            End Set
        End Property

        ''' <summary>
        ''' Permission is a nested element whose content is carried entirely in attributes.
        ''' </summary>
        Public Property Permission() As SignerInfoTypePermission
            Get
                Return Me.permissionField
            End Get
            Set(ByVal value As SignerInfoTypePermission)
                Me.permissionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Maps the signer's Permission element. AuthorisationLevel here has no Specified flag, so
    ''' unlike UserPermissionType the attribute is written every time, using the enum's zero value
    ''' if never set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class SignerInfoTypePermission

        Private authorisationLevelField As AuthorisationLevelType

        Private anyAttrField() As System.Xml.XmlAttribute

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property AuthorisationLevel() As AuthorisationLevelType
            Get
                Return Me.authorisationLevelField
            End Get
            Set(ByVal value As AuthorisationLevelType)
                Me.authorisationLevelField = value
            End Set
        End Property

        ''' <summary>
        ''' Keeps any further attributes on the Permission element for round trips.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Request-side root class for the HVSRequestOrderData element. CancelledDataDigest uses the
    ''' same DataDigestType as HVDResponseOrderDataType.DataDigest, so an instance from one can be
    ''' assigned to the other without conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVSRequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVSRequestOrderDataType

        Private cancelledDataDigestField As DataDigestType

        Private anyField() As System.Xml.XmlElement

        Public Property CancelledDataDigest() As DataDigestType
            Get
                Return Me.cancelledDataDigestField
            End Get
            Set(ByVal value As DataDigestType)
                Me.cancelledDataDigestField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Adds no members; it exists so the named type HVTResponseOrderDataType can be used as a
    ''' document root. Because XmlRoot here gives no element name, the root element is named after
    ''' this class, HVTResponseOrderData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVTResponseOrderData
        Inherits HVTResponseOrderDataType

    End Class

    ''' <summary>
    ''' Holds an order count, the list of order entries and extra elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTResponseOrderDataType

        ''' <summary>
        ''' Kept as text typed xs:nonNegativeInteger. Nothing links it to the length of OrderInfo:
        ''' three entries with NumOrderInfos set to "2" are written exactly as given, so callers
        ''' keep the two consistent themselves.
        ''' </summary>
        Private numOrderInfosField As String

        Private orderInfoField() As HVTOrderInfoType

        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property NumOrderInfos() As String
            Get
                Return Me.numOrderInfosField
            End Get
            Set(ByVal value As String)
                Me.numOrderInfosField = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened array: each entry is a repeated OrderInfo element directly under the parent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OrderInfo")>
        Public Property OrderInfo() As HVTOrderInfoType()
            Get
                Return Me.orderInfoField
            End Get
            Set(ByVal value As HVTOrderInfoType())
                Me.orderInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One order entry: message name, one or more accounts, execution date, amount and description
    ''' lines, plus extra elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTOrderInfoType

        Private msgNameField As MessageType

        Private accountInfoField() As HVTAccountInfoType

        Private executionDateField As HVTOrderInfoTypeExecutionDate

        Private amountField As HVTOrderInfoTypeAmount

        Private descriptionField() As HVTOrderInfoTypeDescription

        Private anyField() As System.Xml.XmlElement

        Public Property MsgName() As MessageType
            Get
                Return Me.msgNameField
            End Get
            Set(ByVal value As MessageType)
                Me.msgNameField = value
            End Set
        End Property

        ''' <summary>
        ''' Each account is its own repeated AccountInfo element typed HVTAccountInfoType, which
        ''' carries all account members through inheritance.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountInfo")>
        Public Property AccountInfo() As HVTAccountInfoType()
            Get
                Return Me.accountInfoField
            End Get
            Set(ByVal value As HVTAccountInfoType())
                Me.accountInfoField = value
            End Set
        End Property

        Public Property ExecutionDate() As HVTOrderInfoTypeExecutionDate
            Get
                Return Me.executionDateField
            End Get
            Set(ByVal value As HVTOrderInfoTypeExecutionDate)
                Me.executionDateField = value
            End Set
        End Property

        Public Property Amount() As HVTOrderInfoTypeAmount
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As HVTOrderInfoTypeAmount)
                Me.amountField = value
            End Set
        End Property

        ''' <summary>
        ''' Description entries are repeated Description elements; order in the array follows their
        ''' order in the document.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Description")>
        Public Property Description() As HVTOrderInfoTypeDescription()
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As HVTOrderInfoTypeDescription())
                Me.descriptionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Adds no members to AttributedAccountType and differs only in its schema type name. The
    ''' XmlInclude on the base class lets the serializer accept an instance of it where a property
    ''' is declared as the base, marking the element with xsi:type in that case.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTAccountInfoType
        Inherits AttributedAccountType

    End Class

    ''' <summary>
    ''' Describes an account by a choice of account number forms, a choice of bank code forms, a
    ''' holder, and currency and description attributes. XmlInclude registers the derived
    ''' HVTAccountInfoType so the serializer knows it when handling the base type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HVTAccountInfoType))>  _
    Public Class AttributedAccountType

        ''' <summary>
        ''' Holds AttributedAccountTypeAccountNumber and AttributedAccountTypeNationalAccountNumber
        ''' instances in any mix; the element name of each is chosen from its runtime type.
        ''' </summary>
        Private itemsField() As Object

        ''' <summary>
        ''' Holds bank code objects in the same way, chosen between BankCode and NationalBankCode.
        ''' </summary>
        Private items1Field() As Object

        Private accountHolderField As AttributedAccountTypeAccountHolder

        Private currencyField As String

        Private descriptionField As String

        ''' <summary>
        ''' Setting Currency to EUR in the constructor means both a new object and one read from XML
        ''' without a Currency attribute report EUR, matching the DefaultValue on Currency.
        ''' </summary>
        Public Sub New()
            Me.currencyField = "EUR"
        End Sub

        ''' <summary>
        ''' Two XmlElement attributes turn the array into a choice: on read, AccountNumber elements
        ''' become AttributedAccountTypeAccountNumber and NationalAccountNumber elements become
        ''' AttributedAccountTypeNationalAccountNumber; on write, each entry's runtime type picks
        ''' its element name. An entry of any other type makes serialization fail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AttributedAccountTypeAccountNumber)), _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AttributedAccountTypeNationalAccountNumber))>
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value As Object())
                Me.itemsField = value
            End Set
        End Property

        ''' <summary>
        ''' Same choice mechanism for bank codes: BankCode maps to AttributedAccountTypeBankCode and
        ''' NationalBankCode to AttributedAccountTypeNationalBankCode, with the runtime type of each
        ''' entry deciding the element name on write.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AttributedAccountTypeBankCode)), _
         System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AttributedAccountTypeNationalBankCode))>
        Public Property Items1() As Object()
            Get
                Return Me.items1Field
            End Get
            Set(ByVal value As Object())
                Me.items1Field = value
            End Set
        End Property

        Public Property AccountHolder() As AttributedAccountTypeAccountHolder
            Get
                Return Me.accountHolderField
            End Get
            Set(ByVal value As AttributedAccountTypeAccountHolder)
                Me.accountHolderField = value
            End Set
        End Property

        ''' <summary>
        ''' DefaultValue("EUR") makes the serializer skip the attribute when the value is EUR.
        ''' Example: USD is written out; EUR writes nothing and reads back as EUR only because the
        ''' constructor sets it, so changing one of the two without the other breaks the round trip.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), System.ComponentModel.DefaultValueAttribute("EUR")>
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(ByVal value As String)
                Me.currencyField = value
            End Set
        End Property

        ''' <summary>
        ''' Optional description written as an attribute on the account element; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Maps an AccountNumber element: the number is the element text, and Role, Description and
    ''' international are attributes on it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeAccountNumber

        Private roleField As AccountNumberRoleType

        Private descriptionField As String

        ''' <summary>
        ''' Starts False so an AccountNumber without the international attribute reads back as
        ''' False.
        ''' </summary>
        Private internationalField As Boolean = False

        Private valueField As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property Role() As AccountNumberRoleType
            Get
                Return Me.roleField
            End Get
            Set(ByVal value As AccountNumberRoleType)
                Me.roleField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' With DefaultValue(False), only international="true" is ever written; False is omitted
        ''' and restored by the field initializer on read.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(False)>
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText makes the account number the element's character content, typed xs:token; no
        ''' format check is made on it.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Maps a NationalAccountNumber element: free-form number text plus Role, Description and a
    ''' format attribute, with no international flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeNationalAccountNumber

        Private roleField As AccountNumberRoleType

        Private descriptionField As String

        Private formatField As String

        Private valueField As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property Role() As AccountNumberRoleType
            Get
                Return Me.roleField
            End Get
            Set(ByVal value As AccountNumberRoleType)
                Me.roleField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' format is an optional token attribute written only when not Nothing; its content is not
        ''' interpreted here.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>
        Public Property format() As String
            Get
                Return Me.formatField
            End Get
            Set(ByVal value As String)
                Me.formatField = value
            End Set
        End Property

        ''' <summary>
        ''' Text content is typed normalizedString rather than token, so inner spacing of the number
        ''' is kept as given.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Maps a BankCode element: the code is the element text, with Role, Description, international
    ''' and Prefix attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeBankCode

        Private roleField As BankCodeRoleType

        Private descriptionField As String

        ''' <summary>
        ''' Starts False, matching DefaultValue(False) on international, so a missing attribute
        ''' reads back as False.
        ''' </summary>
        Private internationalField As Boolean = False

        Private prefixField As String

        Private valueField As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property Role() As BankCodeRoleType
            Get
                Return Me.roleField
            End Get
            Set(ByVal value As BankCodeRoleType)
                Me.roleField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Only international="true" is written; False stays implicit through DefaultValue.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(False)>
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        ''' <summary>
        ''' Prefix is an optional token attribute beside the code, omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>
        Public Property Prefix() As String
            Get
                Return Me.prefixField
            End Get
            Set(ByVal value As String)
                Me.prefixField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText makes the bank code the element's character content, typed xs:token.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

End Namespace
