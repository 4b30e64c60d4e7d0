' Defines data classes that XmlSerializer maps to and from order-data XML in the H002 namespace;
' they hold only public fields and carry no logic. Each class marked XmlRoot is the entry point
' for one request or response document, such as HIARequestOrderData or HPDResponseOrderData, and
' the serializer works down from it through shared nested types like PartnerInfoType, UserInfoType
' and HVTOrderInfoType. A field paired with an ignored ...Specified Boolean is written only while
' that flag is True, and the flag is set to True when the field is read, so callers must set value
' and flag together. Most classes end in an XmlAnyElement array, so child elements that no field
' matches are kept on read and written back out.
Imports System.Xml.Serialization

Namespace ebics_request_simplifie

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
     Public Class StaticHeaderOrderDetailsType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderType As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public CarteParametre As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public CodeBanque As String

        Public OrderAttribute As OrderAttributeType

        ''' <summary>
        ''' Declared as plain Object with no element mappings, so it is written as an element named
        ''' Item carrying an xsi:type, and a class the serializer was never told about through
        ''' XmlInclude or extra types fails when written.
        ''' </summary>
        Public Item As Object

    End Class

    ''' <summary>
    ''' Value becomes the element's text content, while Language and InstituteID become attributes
    ''' on that same element, so one instance yields a single element with two attributes and text
    ''' inside.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class StaticHeaderTypeProduct

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="language")> _
        Public Language As String

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public InstituteID As String

        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
        Public Value As String

    End Class

    ''' <summary>
    ''' Adds a Version attribute to the digest fields inherited from PubKeyDigestType; the
    ''' Encryption class below has the same shape but is a separate type, so each maps to its own
    ''' schema type name.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class StaticHeaderTypeBankPubKeyDigestsSignature
        Inherits PubKeyDigestType

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Version As String

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class StaticHeaderTypeBankPubKeyDigestsEncryption
        Inherits PubKeyDigestType

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Version As String

    End Class

    ''' <summary>
    ''' The root element name comes from XmlRoot, not from the class name, and IsNullable False
    ''' means a Nothing root cannot be written as an xsi:nil document.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HAAResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HAAResponseOrderDataType

        ''' <summary>
        ''' OrderTypes is held as one string rather than an array, so any list inside it is split by
        ''' the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderTypes As String

        ''' <summary>
        ''' Receives every child element that no other field matches while reading, and writes them
        ''' back on serialization, so unknown content survives a round trip; Nothing writes nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    ''' <summary>
    ''' HCA, HIA and HSA request data share the same four fields and differ only in root element
    ''' name, so the caller picks the class by which document it builds or reads.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HCARequestOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HCARequestOrderDataType

        Public AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType

        Public EncryptionPubKeyInfo As EncryptionPubKeyInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public PartnerID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public UserID As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' Base class members are written first, so AuthenticationVersion follows the PubKeyValue or
    ''' X509Data element inherited from PubKeyInfoType.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AuthenticationPubKeyInfoType
        Inherits PubKeyInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public AuthenticationVersion As String
    End Class

    ''' <summary>
    ''' The three XmlInclude entries let a field declared as PubKeyInfoType hold any of the derived
    ''' key-info classes, written with an xsi:type naming the derived type.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EncryptionPubKeyInfoType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SignaturePubKeyInfoType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticationPubKeyInfoType))> _
    Public Class PubKeyInfoType

        ''' <summary>
        ''' A choice between two elements: on read, a PubKeyValue child becomes a PubKeyValueType
        ''' and an X509Data child becomes an X509DataType; on write, the runtime type of Item picks
        ''' the element name, and an object of any other type cannot be written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PubKeyValue", GetType(PubKeyValueType)), _
         System.Xml.Serialization.XmlElementAttribute("X509Data", GetType(X509DataType))> _
        Public Item As Object

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class PubKeyValueType

        Public RSAKeyValue As String

        Public TimeStamp As Date

        ''' <summary>
        ''' TimeStamp is written only while this is True, and it is set to True when a TimeStamp
        ''' element is read; leaving it False drops the element even if TimeStamp holds a value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public TimeStampSpecified As Boolean

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class EncryptionPubKeyInfoType
        Inherits PubKeyInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public EncryptionVersion As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class SignaturePubKeyInfoType
        Inherits PubKeyInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public SignatureVersion As String
    End Class

    ''' <summary>
    ''' Same field layout as the HCA class above, bound to the HIARequestOrderData root.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HIARequestOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HIARequestOrderDataType

        Public AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType

        Public EncryptionPubKeyInfo As EncryptionPubKeyInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public PartnerID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public UserID As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' Same field layout again, bound to the HSARequestOrderData root.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HSARequestOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HSARequestOrderDataType

        Public AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType

        Public EncryptionPubKeyInfo As EncryptionPubKeyInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public PartnerID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public UserID As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' PartnerInfo is a single element, while UserInfo is a flat array: each entry becomes its own
    ''' UserInfo element directly under the root, with no wrapper element, and an array that is
    ''' Nothing or empty writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HKDResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HKDResponseOrderDataType

        Public PartnerInfo As PartnerInfoType

        <System.Xml.Serialization.XmlElementAttribute("UserInfo")> _
        Public UserInfo() As UserInfoType

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' Shared by the HKD and HTD response classes; it has no XmlAnyElement array, so unknown
    ''' children under PartnerInfo are not kept.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class PartnerInfoType

        Public AddressInfo As AddressInfoType

        Public BankInfo As BankInfoType

        <System.Xml.Serialization.XmlElementAttribute("AccountInfo")> _
        Public AccountInfo() As PartnerInfoTypeAccountInfo

        <System.Xml.Serialization.XmlElementAttribute("OrderInfo")> _
        Public OrderInfo() As AuthOrderInfoType
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AddressInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Name As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Street As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public PostCode As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public City As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Region As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Country As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class BankInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public HostID As String

        ''' <summary>
        ''' Flat array, so each Parameter entry is a sibling element inside BankInfo, in array
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Parameter")> _
        Public Parameter() As Parameter

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' XmlRoot gives no element name, so a Parameter serialized on its own uses the class name
    ''' Parameter as its root element.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class Parameter

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Name As String

        Public Value As ParameterValue
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class ParameterValue

        ''' <summary>
        ''' Initialized to "string" and declared with the same default, so the Type attribute is
        ''' left out whenever it equals "string", and an element read without it still gets
        ''' "string"; for example, Type="integer" is written but Type="string" is not.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="NCName"), _
         System.ComponentModel.DefaultValueAttribute("string")> _
        Public [Type] As String = "string"

        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Value As String
    End Class

    ''' <summary>
    ''' Extends the account fields of AccountType with UsageOrderTypes, an Any array and an ID
    ''' attribute; base fields are written before these.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class PartnerInfoTypeAccountInfo
        Inherits AccountType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public UsageOrderTypes As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public ID As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AuthOrderInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderType As String

        Public TransferType As TransferType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderFormat As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Description As String

        ''' <summary>
        ''' Held as a string limited to nonNegativeInteger; "0" is both the initial value and the
        ''' declared default, so zero is left out on write and a missing element reads back as "0".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger"), _
         System.ComponentModel.DefaultValueAttribute("0")> _
        Public NumSigRequired As String = "0"

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class UserInfoType

        Public UserID As UserInfoTypeUserID

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Name As String

        <System.Xml.Serialization.XmlElementAttribute("Permission")> _
        Public Permission() As UserPermissionType

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' The element's text holds the user ID and Status rides on it as an attribute; a Status of
    ''' Nothing writes no attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class UserInfoTypeUserID

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Status As String

        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class UserPermissionType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderTypes As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public AccountID As String

        Public MaxAmount As AmountType

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

        ''' <summary>
        ''' Written only while AuthorisationLevelSpecified is True, which the serializer also sets
        ''' when the attribute is read.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public AuthorisationLevel As AuthorisationLevelType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public AuthorisationLevelSpecified As Boolean

        ''' <summary>
        ''' Collects attributes on Permission that no field maps, so they are kept on read and
        ''' written back out.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public AnyAttr() As System.Xml.XmlAttribute
    End Class

    ''' <summary>
    ''' Carries all three key-info blocks plus HostID; each field has a fixed derived type, so the
    ''' element names come from the field names.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HPBResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HPBResponseOrderDataType

        Public AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType

        Public EncryptionPubKeyInfo As EncryptionPubKeyInfoType

        Public SignaturePubKeyInfo As SignaturePubKeyInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public HostID As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' No XmlAnyElement array here, so unrecognised child elements of the root are dropped on read.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HPDResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HPDResponseOrderDataType

        Public AccessParams As HPDAccessParamsType

        Public ProtocolParams As HPDProtocolParamsType
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HPDAccessParamsType

        ''' <summary>
        ''' Flat array: several URL elements sit side by side inside AccessParams, one per entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("URL")> _
        Public URL() As HPDAccessParamsTypeURL

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Institute As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public HostID As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HPDAccessParamsTypeURL

        ''' <summary>
        ''' valid_from is written as a dateTime attribute only when valid_fromSpecified is True;
        ''' otherwise only the URL text is written.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public valid_from As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public valid_fromSpecified As Boolean

        <System.Xml.Serialization.XmlTextAttribute(DataType:="anyURI")> _
        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HPDProtocolParamsType

        Public Version As HPDVersionType

        Public Recovery As HPDProtocolParamsTypeRecovery

        Public PreValidation As HPDProtocolParamsTypePreValidation

        Public X509Data As HPDProtocolParamsTypeX509Data

        Public ClientDataDownload As HPDProtocolParamsTypeClientDataDownload

        Public DownloadableOrderData As HPDProtocolParamsTypeDownloadableOrderData

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HPDVersionType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Protocol As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Authentication As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Encryption As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Signature As String

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' This class and the PreValidation, ClientDataDownload and DownloadableOrderData classes share
    ''' one shape: a supported flag plus any extra attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HPDProtocolParamsTypeRecovery

        ''' <summary>
        ''' Starts True and has no declared default, so it is always written, and an element read
        ''' without the attribute keeps True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public supported As Boolean = True

        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public AnyAttr() As System.Xml.XmlAttribute
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HPDProtocolParamsTypePreValidation

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public supported As Boolean = True

        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public AnyAttr() As System.Xml.XmlAttribute

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HPDProtocolParamsTypeX509Data

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public supported As Boolean = True

        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public AnyAttr() As System.Xml.XmlAttribute

        ''' <summary>
        ''' Declared default False, so persistent is written only when True; a missing attribute
        ''' reads back as False.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(False)> _
        Public persistent As Boolean = False
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HPDProtocolParamsTypeClientDataDownload

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public supported As Boolean = True

        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public AnyAttr() As System.Xml.XmlAttribute
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HPDProtocolParamsTypeDownloadableOrderData

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public supported As Boolean = True

        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public AnyAttr() As System.Xml.XmlAttribute
    End Class

    ''' <summary>
    ''' XmlRoot names the root HTDResponseOrderData whatever the class is called; unlike the HKD
    ''' response, UserInfo is a single element here, not an array.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HTDResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HTDReponseOrderDataType

        Public PartnerInfo As PartnerInfoType

        Public UserInfo As UserInfoType

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HVDResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVDResponseOrderDataType

        ''' <summary>
        ''' Each byte array is written as Base64 text inside its element and decoded back to bytes
        ''' on read; a Nothing array writes no element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public DataDigest() As Byte

        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public DisplayFile() As Byte

        ''' <summary>
        ''' A plain Boolean with no Specified flag, so it is always written, as false when unset;
        ''' the same holds for OrderDetailsAvailable.
        ''' </summary>
        Public OrderDataAvailable As Boolean

        ''' <summary>
        ''' Kept as a string limited to positiveInteger; no conversion to a number happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
        Public OrderDataSize As String

        Public OrderDetailsAvailable As Boolean

        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public BankSignature() As Byte

        <System.Xml.Serialization.XmlElementAttribute("SignerInfo")> _
        Public SignerInfo() As SignerInfoType

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
     End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class SignerInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public PartnerID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public UserID As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Name As String

        ''' <summary>
        ''' No Specified flag, so Timestamp is always written, even when it was never set.
        ''' </summary>
        Public Timestamp As Date

        Public Permission As SignerInfoTypePermission

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class SignerInfoTypePermission

        ''' <summary>
        ''' Unlike UserPermissionType, there is no Specified flag here, so this attribute is always
        ''' written.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public AuthorisationLevel As AuthorisationLevelType

        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public AnyAttr() As System.Xml.XmlAttribute
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HVSRequestOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVSRequestOrderDataType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public CancelledDataDigest() As Byte

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' Empty subclass whose only job is to carry XmlRoot; its root element name defaults to the
    ''' class name, so the HVT document is read and written through this class, not through its
    ''' base.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVTResponseOrderData
        Inherits HVTResponseOrderDataType
    End Class

    ''' <summary>
    ''' XmlInclude lets a field declared as HVTResponseOrderDataType hold an HVTResponseOrderData,
    ''' written with an xsi:type.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HVTResponseOrderData))> _
    Public Class HVTResponseOrderDataType

        ''' <summary>
        ''' Nothing here ties NumOrderInfos to the number of OrderInfo entries, so callers must set
        ''' both.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public NumOrderInfos As String

        <System.Xml.Serialization.XmlElementAttribute("OrderInfo")> _
        Public OrderInfo() As HVTOrderInfoType

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HVTOrderInfoType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public OrderFormat As String

        <System.Xml.Serialization.XmlElementAttribute("AccountInfo")> _
        Public AccountInfo() As HVTAccountInfoType

        Public ExecutionDate As HVTOrderInfoTypeExecutionDate

        Public Amount As HVTOrderInfoTypeAmount

        <System.Xml.Serialization.XmlElementAttribute("Description")> _
        Public Description() As HVTOrderInfoTypeDescription

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement
    End Class

    ''' <summary>
    ''' Adds nothing to AttributedAccountType; it exists so HVT account entries map to their own
    ''' schema type name.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HVTAccountInfoType
        Inherits AttributedAccountType

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HVTAccountInfoType))> _
    Public Class AttributedAccountType

        ''' <summary>
        ''' Each entry's runtime type picks its element name: AttributedAccountTypeAccountNumber is
        ''' written as AccountNumber, AttributedAccountTypeNationalAccountNumber as
        ''' NationalAccountNumber; both kinds can be mixed and are read in document order into this
        ''' one array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AttributedAccountTypeAccountNumber)), _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AttributedAccountTypeNationalAccountNumber))> _
        Public Items() As Object

        ''' <summary>
        ''' A second, separate choice array for the bank code elements, so bank codes never end up
        ''' in Items and account numbers never end up here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AttributedAccountTypeNationalBankCode)), _
         System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AttributedAccountTypeBankCode))> _
        Public Items1() As Object

        Public AccountHolder As AttributedAccountTypeAccountHolder

        ''' <summary>
        ''' Initialized to "EUR" and declared with that default, so the Currency attribute is
        ''' written only for other currencies, and a missing one reads as "EUR".
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), _
         System.ComponentModel.DefaultValueAttribute("EUR")> _
        Public Currency As String = "EUR"

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Description As String

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AttributedAccountTypeAccountNumber

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Role As AccountNumberRoleType

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Description As String

        ''' <summary>
        ''' Declared default False, so international="true" is written only when set; the BankCode
        ''' class below follows the same rule.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(False)> _
        Public international As Boolean = False

        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AttributedAccountTypeNationalAccountNumber

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Role As AccountNumberRoleType

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Description As String

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public format As String

        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AttributedAccountTypeNationalBankCode

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Role As BankCodeRoleType

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Description As String

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public format As String

        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AttributedAccountTypeBankCode

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Role As BankCodeRoleType

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Description As String

        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(False)> _
        Public international As Boolean = False

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Prefix As String

        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class AttributedAccountTypeAccountHolder

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Role As AccountHolderRoleType

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Description As String

        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HVTOrderInfoTypeExecutionDate

        ''' <summary>
        ''' DataType date writes only the calendar part, in yyyy-MM-dd form, so any time of day in
        ''' Value is dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="date")> _
        Public Value As Date

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HVTOrderInfoTypeAmount

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public isCredit As Boolean

        ''' <summary>
        ''' isCredit is written only while this is True; otherwise no isCredit attribute appears,
        ''' whatever isCredit holds.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public isCreditSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Currency As String

        ''' <summary>
        ''' Written as the element's text in invariant decimal form, with Currency as an attribute
        ''' on the same element.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Value As Decimal

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Class HVTOrderInfoTypeDescription

        ''' <summary>
        ''' An enum attribute with no Specified flag, so it is always written.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public [Type] As HVTOrderInfoTypeDescriptionType

        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Value As String

    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
     System.Xml.Serialization.XmlRootAttribute("HVUResponseOrderData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
    Public Class HVUResponseOrderDataType

        ''' <summary>
        ''' Flat array: one OrderDetails element per entry directly under the root.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OrderDetails")> _
        Public OrderDetails() As HVUOrderDetailsType

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

End Namespace
