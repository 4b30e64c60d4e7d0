''' <summary>
''' Declares the enumerations XmlSerializer uses for coded values, each member with an XmlEnum name
''' that fixes its XML text whatever the .NET identifier is. Enums outside any namespace come first,
''' then the SwiftNet and SwiftNet_ReportSchema namespaces, each ending with a Declarations module
''' that holds a SchemaVersion constant. The repeated modules, PriorityCode and DigestAlgorithmCode
''' do not clash, because each namespace keeps its own copy. An unset field of any of these enums
''' holds its first member, value 0.
''' </summary>
<System.Serializable()> _
Public Enum TransferType
    <System.Xml.Serialization.XmlEnum(Name:="Upload")> _
    Upload
    <System.Xml.Serialization.XmlEnum(Name:="Download")> _
    Download
End Enum
<System.Serializable()> _
Public Enum Type
    <System.Xml.Serialization.XmlEnum(Name:="Purpose")> _
    Purpose
    <System.Xml.Serialization.XmlEnum(Name:="Details")> _
    Details
    <System.Xml.Serialization.XmlEnum(Name:="Comment")> _
    Comment
End Enum
<System.Serializable()> _
Public Enum TransactionGroupStatus3Code
    <System.Xml.Serialization.XmlEnum(Name:="ACTC")> _
    ACTC
    <System.Xml.Serialization.XmlEnum(Name:="RCVD")> _
    RCVD
    <System.Xml.Serialization.XmlEnum(Name:="PART")> _
    PART
    <System.Xml.Serialization.XmlEnum(Name:="RJCT")> _
    RJCT
    <System.Xml.Serialization.XmlEnum(Name:="PDNG")> _
    PDNG
    <System.Xml.Serialization.XmlEnum(Name:="ACCP")> _
    ACCP
    <System.Xml.Serialization.XmlEnum(Name:="ACSP")> _
    ACSP
    <System.Xml.Serialization.XmlEnum(Name:="ACSC")> _
    ACSC
    <System.Xml.Serialization.XmlEnum(Name:="ACWC")> _
    ACWC
End Enum
''' <summary>
''' Holds seven of the nine group-level codes and lacks RCVD and PART, so converting a group status
''' by name, for example with [Enum].Parse, throws for those two. A numeric cast does not line up
''' either: RJCT is 3 in the group enum but 1 here.
''' </summary>
<System.Serializable()> _
Public Enum TransactionIndividualStatus3Code
    <System.Xml.Serialization.XmlEnum(Name:="ACTC")> _
    ACTC
    <System.Xml.Serialization.XmlEnum(Name:="RJCT")> _
    RJCT
    <System.Xml.Serialization.XmlEnum(Name:="PDNG")> _
    PDNG
    <System.Xml.Serialization.XmlEnum(Name:="ACCP")> _
    ACCP
    <System.Xml.Serialization.XmlEnum(Name:="ACSP")> _
    ACSP
    <System.Xml.Serialization.XmlEnum(Name:="ACSC")> _
    ACSC
    <System.Xml.Serialization.XmlEnum(Name:="ACWC")> _
    ACWC
End Enum
<System.Serializable()> _
Public Enum TransactionPhaseType

    <System.Xml.Serialization.XmlEnum(Name:="Initialisation")> _
    Initialisation

    <System.Xml.Serialization.XmlEnum(Name:="Transfer")> _
    Transfer

    <System.Xml.Serialization.XmlEnum(Name:="Receipt")> _
    Receipt
End Enum

Namespace SwiftNet
<System.Serializable()> _
Public Enum TBoolean
    ''' <summary>
    ''' Brackets let the keywords True and False serve as member names, and the XmlEnum names make
    ''' them appear in XML in upper case, as TRUE and FALSE.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="TRUE")> _
    [TRUE]
    <System.Xml.Serialization.XmlEnum(Name:="FALSE")> _
    [FALSE]
End Enum

''' <summary>
''' Has the same members and XML text as TBoolean but is a separate type; both put TRUE at 0 and
''' FALSE at 1, so an integer cast between them keeps the meaning.
''' </summary>
<System.Serializable()> _
Public Enum ThreeWayBoolean
    <System.Xml.Serialization.XmlEnum(Name:="TRUE")> _
    [TRUE]
    <System.Xml.Serialization.XmlEnum(Name:="FALSE")> _
    [FALSE]
End Enum

<System.Serializable()> _
Public Enum Algorithm_Type

    ''' <summary>
    ''' With one member, every field of this type serializes as HMAC_SHA256, whether it was set or
    ''' not.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="HMAC_SHA256")> _
    HMAC_SHA256
End Enum
<System.Serializable()> _
Public Enum SignatureMethod_Type
    <System.Xml.Serialization.XmlEnum(Name:="CryptoBlock")> _
    CryptoBlock
    <System.Xml.Serialization.XmlEnum(Name:="SignatureList")> _
    SignatureList
    <System.Xml.Serialization.XmlEnum(Name:="Automatic")> _
    Automatic
End Enum

<System.Serializable()> _
Public Enum PriorityCode
    <System.Xml.Serialization.XmlEnum(Name:="Normal")> _
    Normal
    <System.Xml.Serialization.XmlEnum(Name:="Urgent")> _
    Urgent
End Enum
<System.Serializable()> _
Public Enum DigestAlgorithmCode
    ''' <summary>
    ''' An identifier cannot hold a hyphen, so the member is SHA_1 and the XmlEnum name gives the
    ''' SHA-1 text.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="SHA-1")> _
    SHA_1
    <System.Xml.Serialization.XmlEnum(Name:="SHA-256")> _
    SHA_256
End Enum
''' <summary>
''' Module members are visible at namespace level, so this constant reads as SwiftNet.SchemaVersion;
''' code that imports both namespaces must qualify it, because each namespace declares one.
''' </summary>
Module Declarations
    Public Const SchemaVersion As String = "urn:swift:sag:xsd:fta.param.1.0"
End Module
End Namespace

Namespace SwiftNet_ReportSchema
<System.Serializable()> _
Public Enum UnitCode
    ''' <summary>
    ''' [byte] escapes the keyword, and its XML text stays lower case while Kb and Mb keep their
    ''' capitals.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="byte")> _
    [byte]
    <System.Xml.Serialization.XmlEnum(Name:="Kb")> _
    Kb
    <System.Xml.Serialization.XmlEnum(Name:="Mb")> _
    Mb
End Enum
<System.Serializable()> _
Public Enum TransferDirectionCode
    <System.Xml.Serialization.XmlEnum(Name:="Outgoing")> _
    Outgoing
    <System.Xml.Serialization.XmlEnum(Name:="Incoming")> _
    Incoming
End Enum
<System.Serializable()> _
Public Enum TransferTypeCode
    <System.Xml.Serialization.XmlEnum(Name:="Put")> _
    Put
    <System.Xml.Serialization.XmlEnum(Name:="Get")> _
    [Get]
    <System.Xml.Serialization.XmlEnum(Name:="Fetch")> _
    Fetch
End Enum
''' <summary>
''' Has the same members as SwiftNet.PriorityCode but is a different type; both put Normal at 0 and
''' Urgent at 1, so an integer cast carries a value across.
''' </summary>
<System.Serializable()> _
Public Enum PriorityCode
    <System.Xml.Serialization.XmlEnum(Name:="Normal")> _
    Normal
    <System.Xml.Serialization.XmlEnum(Name:="Urgent")> _
    Urgent
End Enum
<System.Serializable()> _
Public Enum DigestAlgorithmCode
    <System.Xml.Serialization.XmlEnum(Name:="SHA-1")> _
    SHA_1
    <System.Xml.Serialization.XmlEnum(Name:="SHA-256")> _
    SHA_256
End Enum
<System.Serializable()> _
Public Enum TransferStatusCode
    <System.Xml.Serialization.XmlEnum(Name:="Completed")> _
    Completed
    <System.Xml.Serialization.XmlEnum(Name:="Failed")> _
    Failed
    <System.Xml.Serialization.XmlEnum(Name:="Ongoing")> _
    Ongoing
    <System.Xml.Serialization.XmlEnum(Name:="Rejected")> _
    Rejected
    <System.Xml.Serialization.XmlEnum(Name:="Aborted")> _
    Aborted
    <System.Xml.Serialization.XmlEnum(Name:="Unknown")> _
    Unknown
End Enum
<System.Serializable()> _
Public Enum DeliveryStatusCode
    <System.Xml.Serialization.XmlEnum(Name:="Accepted")> _
    Accepted
    <System.Xml.Serialization.XmlEnum(Name:="Rejected")> _
    Rejected
    <System.Xml.Serialization.XmlEnum(Name:="Duplicated")> _
    Duplicated
End Enum

<System.Serializable()> _
Public Enum DeliveryModeCode
    <System.Xml.Serialization.XmlEnum(Name:="SnF")> _
    SnF
    <System.Xml.Serialization.XmlEnum(Name:="RealTime")> _
    RealTime
End Enum
Module Declarations
    ''' <summary>
    ''' Unqualified references inside SwiftNet_ReportSchema resolve to this report constant, not to
    ''' the param one in SwiftNet.
    ''' </summary>
    Public Const SchemaVersion As String = "urn:swift:sag:xsd:fta.report.1.0"
End Module
End Namespace
