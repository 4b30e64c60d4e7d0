''' <summary>
''' Defines enums that XmlSerializer writes and reads using the text in each XmlEnum attribute, so
''' the XML carries code strings rather than numbers. No member has an explicit value, so each enum
''' numbers its members from zero in declaration order. Reordering or inserting members changes the
''' stored integers but leaves the XML unchanged. Some code texts appear in more than one enum, such
''' as DISP, INDA, HKD, AZM and ECS; each is a separate value of its own type, and the serializer
''' picks the enum from the field's declared type. Text that matches no XmlEnum name makes
''' deserialization throw rather than give a default.
''' </summary>
<System.Serializable()> _
Public Enum CurrencyCode

    ''' <summary>
    ''' First member, so its underlying value is 0, with ALL at 1 and AMD at 2. A CurrencyCode field
    ''' that was never assigned therefore holds AFN and is written to XML as AFN rather than being
    ''' left out or empty.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="AFN")> _
    AFN

    ''' <summary>
    ''' Each Name equals its member name except the DJF entry below, so removing one of these
    ''' attributes would not change the XML. Renaming a member while keeping its attribute also
    ''' keeps the XML text unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="ALL")> _
    ALL

    <System.Xml.Serialization.XmlEnum(Name:="AMD")> _
    AMD

    <System.Xml.Serialization.XmlEnum(Name:="ANG")> _
    ANG

    <System.Xml.Serialization.XmlEnum(Name:="AOA")> _
    AOA

    <System.Xml.Serialization.XmlEnum(Name:="ARS")> _
    ARS

    <System.Xml.Serialization.XmlEnum(Name:="AUD")> _
    AUD

    <System.Xml.Serialization.XmlEnum(Name:="AWG")> _
    AWG

    ''' <summary>
    ''' The text AZM also names a member of OrderTType below. CurrencyCode.AZM and OrderTType.AZM
    ''' are unrelated values, and the serializer resolves the text against whichever enum type the
    ''' field declares.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="AZM")> _
    AZM

    <System.Xml.Serialization.XmlEnum(Name:="BAM")> _
    BAM

    <System.Xml.Serialization.XmlEnum(Name:="BBD")> _
    BBD

    <System.Xml.Serialization.XmlEnum(Name:="BDT")> _
    BDT

    <System.Xml.Serialization.XmlEnum(Name:="BGN")> _
    BGN

    <System.Xml.Serialization.XmlEnum(Name:="BHD")> _
    BHD

    <System.Xml.Serialization.XmlEnum(Name:="BMD")> _
    BMD

    <System.Xml.Serialization.XmlEnum(Name:="BND")> _
    BND

    <System.Xml.Serialization.XmlEnum(Name:="BOB")> _
    BOB

    <System.Xml.Serialization.XmlEnum(Name:="BRL")> _
    BRL

    <System.Xml.Serialization.XmlEnum(Name:="BSD")> _
    BSD

    <System.Xml.Serialization.XmlEnum(Name:="BTN")> _
    BTN

    <System.Xml.Serialization.XmlEnum(Name:="BWP")> _
    BWP

    <System.Xml.Serialization.XmlEnum(Name:="BYR")> _
    BYR

    <System.Xml.Serialization.XmlEnum(Name:="BZD")> _
    BZD

    <System.Xml.Serialization.XmlEnum(Name:="CAD")> _
    CAD

    <System.Xml.Serialization.XmlEnum(Name:="CDF")> _
    CDF

    <System.Xml.Serialization.XmlEnum(Name:="CHF")> _
    CHF

    <System.Xml.Serialization.XmlEnum(Name:="CLP")> _
    CLP

    <System.Xml.Serialization.XmlEnum(Name:="CNY")> _
    CNY

    <System.Xml.Serialization.XmlEnum(Name:="COP")> _
    COP

    <System.Xml.Serialization.XmlEnum(Name:="CRC")> _
    CRC

    <System.Xml.Serialization.XmlEnum(Name:="CSD")> _
    CSD

    <System.Xml.Serialization.XmlEnum(Name:="CUP")> _
    CUP

    <System.Xml.Serialization.XmlEnum(Name:="CVE")> _
    CVE

    <System.Xml.Serialization.XmlEnum(Name:="CYP")> _
    CYP

    <System.Xml.Serialization.XmlEnum(Name:="CZK")> _
    CZK

    ''' <summary>
    ''' The XML text here is DJF while the member is DJV, so XmlSerializer maps DJF to
    ''' CurrencyCode.DJV and back. ToString returns DJV, and [Enum].Parse with "DJF" throws, so code
    ''' that turns this value into text without the serializer gets a different string from the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="DJF")> _
    DJV

    <System.Xml.Serialization.XmlEnum(Name:="DKK")> _
    DKK

    <System.Xml.Serialization.XmlEnum(Name:="DOP")> _
    DOP

    <System.Xml.Serialization.XmlEnum(Name:="DZD")> _
    DZD

    ''' <summary>
    ''' ECS is also an OrderTType member. As with AZM and HKD, the two are separate members of
    ''' different types, so moving a value between them by integer cast gives an unrelated code.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="ECS")> _
    ECS

    <System.Xml.Serialization.XmlEnum(Name:="EEK")> _
    EEK

    <System.Xml.Serialization.XmlEnum(Name:="EGP")> _
    EGP

    <System.Xml.Serialization.XmlEnum(Name:="ETB")> _
    ETB

    <System.Xml.Serialization.XmlEnum(Name:="EUR")> _
    EUR

    <System.Xml.Serialization.XmlEnum(Name:="FJD")> _
    FJD

    <System.Xml.Serialization.XmlEnum(Name:="FKP")> _
    FKP

    <System.Xml.Serialization.XmlEnum(Name:="GBP")> _
    GBP

    <System.Xml.Serialization.XmlEnum(Name:="GEL")> _
    GEL

    <System.Xml.Serialization.XmlEnum(Name:="GHC")> _
    GHC

    <System.Xml.Serialization.XmlEnum(Name:="GIP")> _
    GIP

    <System.Xml.Serialization.XmlEnum(Name:="GMD")> _
    GMD

    <System.Xml.Serialization.XmlEnum(Name:="GNF")> _
    GNF

    <System.Xml.Serialization.XmlEnum(Name:="GTQ")> _
    GTQ

    <System.Xml.Serialization.XmlEnum(Name:="GYD")> _
    GYD

    ''' <summary>
    ''' Shares its text with OrderTType.HKD. A value read from XML gets its meaning only from the
    ''' type of the field it lands in, so the same string can become either one.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="HKD")> _
    HKD

    <System.Xml.Serialization.XmlEnum(Name:="HNL")> _
    HNL

    <System.Xml.Serialization.XmlEnum(Name:="HRK")> _
    HRK

    <System.Xml.Serialization.XmlEnum(Name:="HTG")> _
    HTG

    <System.Xml.Serialization.XmlEnum(Name:="HUF")> _
    HUF

    <System.Xml.Serialization.XmlEnum(Name:="IDR")> _
    IDR

    <System.Xml.Serialization.XmlEnum(Name:="ILS")> _
    ILS

    <System.Xml.Serialization.XmlEnum(Name:="INR")> _
    INR

    <System.Xml.Serialization.XmlEnum(Name:="IQD")> _
    IQD

    <System.Xml.Serialization.XmlEnum(Name:="IRR")> _
    IRR

    <System.Xml.Serialization.XmlEnum(Name:="ISK")> _
    ISK

    <System.Xml.Serialization.XmlEnum(Name:="JMD")> _
    JMD

    <System.Xml.Serialization.XmlEnum(Name:="JOD")> _
    JOD

    <System.Xml.Serialization.XmlEnum(Name:="JPY")> _
    JPY

    <System.Xml.Serialization.XmlEnum(Name:="KES")> _
    KES

    <System.Xml.Serialization.XmlEnum(Name:="KGS")> _
    KGS

    <System.Xml.Serialization.XmlEnum(Name:="KHR")> _
    KHR

    <System.Xml.Serialization.XmlEnum(Name:="KMF")> _
    KMF

    <System.Xml.Serialization.XmlEnum(Name:="KPW")> _
    KPW

    <System.Xml.Serialization.XmlEnum(Name:="KRW")> _
    KRW

    <System.Xml.Serialization.XmlEnum(Name:="KWD")> _
    KWD

    <System.Xml.Serialization.XmlEnum(Name:="KYD")> _
    KYD

    <System.Xml.Serialization.XmlEnum(Name:="KZT")> _
    KZT

    <System.Xml.Serialization.XmlEnum(Name:="LAK")> _
    LAK

    <System.Xml.Serialization.XmlEnum(Name:="LBP")> _
    LBP

    <System.Xml.Serialization.XmlEnum(Name:="LKR")> _
    LKR

    <System.Xml.Serialization.XmlEnum(Name:="LRD")> _
    LRD

    <System.Xml.Serialization.XmlEnum(Name:="LSL")> _
    LSL

    <System.Xml.Serialization.XmlEnum(Name:="LTL")> _
    LTL

    <System.Xml.Serialization.XmlEnum(Name:="LVL")> _
    LVL

    <System.Xml.Serialization.XmlEnum(Name:="LYD")> _
    LYD

    <System.Xml.Serialization.XmlEnum(Name:="MAD")> _
    MAD

    <System.Xml.Serialization.XmlEnum(Name:="MDL")> _
    MDL

    <System.Xml.Serialization.XmlEnum(Name:="MGF")> _
    MGF

    <System.Xml.Serialization.XmlEnum(Name:="MKD")> _
    MKD

    <System.Xml.Serialization.XmlEnum(Name:="MMK")> _
    MMK

    <System.Xml.Serialization.XmlEnum(Name:="MNT")> _
    MNT

    <System.Xml.Serialization.XmlEnum(Name:="MOP")> _
    MOP

    <System.Xml.Serialization.XmlEnum(Name:="MRO")> _
    MRO

    <System.Xml.Serialization.XmlEnum(Name:="MTL")> _
    MTL

    <System.Xml.Serialization.XmlEnum(Name:="MUR")> _
    MUR

    <System.Xml.Serialization.XmlEnum(Name:="MVR")> _
    MVR

    <System.Xml.Serialization.XmlEnum(Name:="MWK")> _
    MWK

    <System.Xml.Serialization.XmlEnum(Name:="MXN")> _
    MXN

    <System.Xml.Serialization.XmlEnum(Name:="MYR")> _
    MYR

    <System.Xml.Serialization.XmlEnum(Name:="MZM")> _
    MZM

    <System.Xml.Serialization.XmlEnum(Name:="NAD")> _
    NAD

    <System.Xml.Serialization.XmlEnum(Name:="NGN")> _
    NGN

    <System.Xml.Serialization.XmlEnum(Name:="NIO")> _
    NIO

    <System.Xml.Serialization.XmlEnum(Name:="NOK")> _
    NOK

    <System.Xml.Serialization.XmlEnum(Name:="NPR")> _
    NPR

    <System.Xml.Serialization.XmlEnum(Name:="NZD")> _
    NZD

    <System.Xml.Serialization.XmlEnum(Name:="OMR")> _
    OMR

    <System.Xml.Serialization.XmlEnum(Name:="PAB")> _
    PAB

    <System.Xml.Serialization.XmlEnum(Name:="PEN")> _
    PEN

    <System.Xml.Serialization.XmlEnum(Name:="PGK")> _
    PGK

    <System.Xml.Serialization.XmlEnum(Name:="PHP")> _
    PHP

    <System.Xml.Serialization.XmlEnum(Name:="PKR")> _
    PKR

    <System.Xml.Serialization.XmlEnum(Name:="PLN")> _
    PLN

    <System.Xml.Serialization.XmlEnum(Name:="PYG")> _
    PYG

    <System.Xml.Serialization.XmlEnum(Name:="QAR")> _
    QAR

    <System.Xml.Serialization.XmlEnum(Name:="ROL")> _
    ROL

    <System.Xml.Serialization.XmlEnum(Name:="RUB")> _
    RUB

    <System.Xml.Serialization.XmlEnum(Name:="RWF")> _
    RWF

    <System.Xml.Serialization.XmlEnum(Name:="SAR")> _
    SAR

    <System.Xml.Serialization.XmlEnum(Name:="SBD")> _
    SBD

    <System.Xml.Serialization.XmlEnum(Name:="SCR")> _
    SCR

    <System.Xml.Serialization.XmlEnum(Name:="SDD")> _
    SDD

    <System.Xml.Serialization.XmlEnum(Name:="SEK")> _
    SEK

    <System.Xml.Serialization.XmlEnum(Name:="SGD")> _
    SGD

    <System.Xml.Serialization.XmlEnum(Name:="SHP")> _
    SHP

    <System.Xml.Serialization.XmlEnum(Name:="SIT")> _
    SIT

    <System.Xml.Serialization.XmlEnum(Name:="SKK")> _
    SKK

    <System.Xml.Serialization.XmlEnum(Name:="SLL")> _
    SLL

    <System.Xml.Serialization.XmlEnum(Name:="SOS")> _
    SOS

    <System.Xml.Serialization.XmlEnum(Name:="SRD")> _
    SRD

    <System.Xml.Serialization.XmlEnum(Name:="STD")> _
    STD

    <System.Xml.Serialization.XmlEnum(Name:="SVC")> _
    SVC

    <System.Xml.Serialization.XmlEnum(Name:="SYP")> _
    SYP

    <System.Xml.Serialization.XmlEnum(Name:="SZL")> _
    SZL

    <System.Xml.Serialization.XmlEnum(Name:="THB")> _
    THB

    <System.Xml.Serialization.XmlEnum(Name:="TJS")> _
    TJS

    <System.Xml.Serialization.XmlEnum(Name:="TMM")> _
    TMM

    <System.Xml.Serialization.XmlEnum(Name:="TND")> _
    TND

    <System.Xml.Serialization.XmlEnum(Name:="TOP")> _
    TOP

    <System.Xml.Serialization.XmlEnum(Name:="TRL")> _
    TRL

    ''' <summary>
    ''' Bracketed because Try is a Visual Basic keyword. The brackets are not part of the name, so
    ''' ToString and the XML both give TRY.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="TRY")> _
    [TRY]

    <System.Xml.Serialization.XmlEnum(Name:="TTD")> _
    TTD

    <System.Xml.Serialization.XmlEnum(Name:="TWD")> _
    TWD

    <System.Xml.Serialization.XmlEnum(Name:="TZS")> _
    TZS

    <System.Xml.Serialization.XmlEnum(Name:="UAH")> _
    UAH

    <System.Xml.Serialization.XmlEnum(Name:="UGX")> _
    UGX

    ''' <summary>
    ''' XmlSerializer matches the text case-sensitively, so "usd" in the XML fails to deserialize.
    ''' By contrast, [Enum].Parse(GetType(CurrencyCode), "usd", True) succeeds because it is told to
    ''' ignore case.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="USD")> _
    USD

    <System.Xml.Serialization.XmlEnum(Name:="UYU")> _
    UYU

    <System.Xml.Serialization.XmlEnum(Name:="UZS")> _
    UZS

    <System.Xml.Serialization.XmlEnum(Name:="VEB")> _
    VEB

    <System.Xml.Serialization.XmlEnum(Name:="VND")> _
    VND

    <System.Xml.Serialization.XmlEnum(Name:="VUV")> _
    VUV

    <System.Xml.Serialization.XmlEnum(Name:="WST")> _
    WST

    <System.Xml.Serialization.XmlEnum(Name:="XAF")> _
    XAF

    <System.Xml.Serialization.XmlEnum(Name:="XCD")> _
    XCD

    <System.Xml.Serialization.XmlEnum(Name:="XOF")> _
    XOF

    <System.Xml.Serialization.XmlEnum(Name:="XPF")> _
    XPF

    <System.Xml.Serialization.XmlEnum(Name:="XTS")> _
    XTS

    <System.Xml.Serialization.XmlEnum(Name:="XXX")> _
    XXX

    <System.Xml.Serialization.XmlEnum(Name:="YER")> _
    YER

    <System.Xml.Serialization.XmlEnum(Name:="ZAR")> _
    ZAR

    <System.Xml.Serialization.XmlEnum(Name:="ZMK")> _
    ZMK

    ''' <summary>
    ''' Last member. New codes appended after it keep every existing integer value, whereas
    ''' inserting one in alphabetical order shifts all later members by one. Casting an integer past
    ''' this member gives an unnamed value that has no XmlEnum text, and XmlSerializer throws when
    ''' asked to write it.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="ZWD")> _
    ZWD

End Enum

''' <summary>
''' Six members, numbered 0 (RADM) to 5 (SCOR). DISP is 3 here but 10 in DocumentType5Code, so
''' CType(3, DocumentType5Code) gives CINV, not DISP; convert between the two by name, not by
''' integer. Serializable matters only to runtime formatters; XmlSerializer relies on the XmlEnum
''' names and does not need it.
''' </summary>
<System.Serializable()> _
Public Enum DocumentType3Code

    <System.Xml.Serialization.XmlEnum(Name:="RADM")> _
    RADM

    <System.Xml.Serialization.XmlEnum(Name:="RPIN")> _
    RPIN

    <System.Xml.Serialization.XmlEnum(Name:="FXDR")> _
    FXDR

    <System.Xml.Serialization.XmlEnum(Name:="DISP")> _
    DISP

    <System.Xml.Serialization.XmlEnum(Name:="PUOR")> _
    PUOR

    <System.Xml.Serialization.XmlEnum(Name:="SCOR")> _
    SCOR

End Enum

''' <summary>
''' Fifteen members, numbered 0 (MSIN) to 14 (TSUT). An unassigned field of this type holds MSIN.
''' </summary>
<System.Serializable()> _
Public Enum DocumentType5Code

    <System.Xml.Serialization.XmlEnum(Name:="MSIN")> _
    MSIN

    <System.Xml.Serialization.XmlEnum(Name:="CNFA")> _
    CNFA

    <System.Xml.Serialization.XmlEnum(Name:="DNFA")> _
    DNFA

    <System.Xml.Serialization.XmlEnum(Name:="CINV")> _
    CINV

    <System.Xml.Serialization.XmlEnum(Name:="CREN")> _
    CREN

    <System.Xml.Serialization.XmlEnum(Name:="DEBN")> _
    DEBN

    <System.Xml.Serialization.XmlEnum(Name:="HIRI")> _
    HIRI

    <System.Xml.Serialization.XmlEnum(Name:="SBIN")> _
    SBIN

    <System.Xml.Serialization.XmlEnum(Name:="CMCN")> _
    CMCN

    <System.Xml.Serialization.XmlEnum(Name:="SOAC")> _
    SOAC

    ''' <summary>
    ''' Value 10 here, while DocumentType3Code.DISP is 3. The XML text is DISP for both, so the XML
    ''' looks the same whichever of the two enums a field uses.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="DISP")> _
    DISP

    <System.Xml.Serialization.XmlEnum(Name:="BOLD")> _
    BOLD

    <System.Xml.Serialization.XmlEnum(Name:="VCHR")> _
    VCHR

    <System.Xml.Serialization.XmlEnum(Name:="AROI")> _
    AROI

    <System.Xml.Serialization.XmlEnum(Name:="TSUT")> _
    TSUT

End Enum

''' <summary>
''' Eight members, from YEAR (0) to INDA (7). An unset field holds YEAR and is written as YEAR.
''' </summary>
<System.Serializable()> _
Public Enum Frequency1Code

    <System.Xml.Serialization.XmlEnum(Name:="YEAR")> _
    YEAR

    <System.Xml.Serialization.XmlEnum(Name:="MNTH")> _
    MNTH

    <System.Xml.Serialization.XmlEnum(Name:="QURT")> _
    QURT

    <System.Xml.Serialization.XmlEnum(Name:="MIAN")> _
    MIAN

    <System.Xml.Serialization.XmlEnum(Name:="WEEK")> _
    WEEK

    <System.Xml.Serialization.XmlEnum(Name:="DAIL")> _
    DAIL

    <System.Xml.Serialization.XmlEnum(Name:="ADHO")> _
    ADHO

    ''' <summary>
    ''' Value 7 here but 0 in SettlementMethod1Code. The XML text INDA is the same for both, so only
    ''' the field's declared type tells the serializer which value to produce.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="INDA")> _
    INDA

End Enum

''' <summary>
''' Four members, DOCT (0) to MADM (3). There is no member for an absent value, so an unassigned
''' field holds DOCT.
''' </summary>
<System.Serializable()> _
Public Enum NamePrefix1Code

    <System.Xml.Serialization.XmlEnum(Name:="DOCT")> _
    DOCT

    <System.Xml.Serialization.XmlEnum(Name:="MIST")> _
    MIST

    <System.Xml.Serialization.XmlEnum(Name:="MISS")> _
    MISS

    <System.Xml.Serialization.XmlEnum(Name:="MADM")> _
    MADM

End Enum

''' <summary>
''' Five members, OZHNN (0) to OZNNN (4), each a five-letter code. An unassigned field holds OZHNN.
''' </summary>
<System.Serializable()> _
Public Enum OrderAttributeType

    <System.Xml.Serialization.XmlEnum(Name:="OZHNN")> _
    OZHNN

    <System.Xml.Serialization.XmlEnum(Name:="UZHNN")> _
    UZHNN

    <System.Xml.Serialization.XmlEnum(Name:="DZHNN")> _
    DZHNN

    <System.Xml.Serialization.XmlEnum(Name:="DZNNN")> _
    DZNNN

    <System.Xml.Serialization.XmlEnum(Name:="OZNNN")> _
    OZNNN

End Enum

''' <summary>
''' Members start with HSA (0), HIA (1) and HPB (2), so an unassigned field holds HSA. The texts
''' HKD, AZM and ECS here are also CurrencyCode members.
''' </summary>
<System.Serializable()> _
Public Enum OrderTType

    <System.Xml.Serialization.XmlEnum(Name:="HSA")> _
    HSA

    <System.Xml.Serialization.XmlEnum(Name:="HIA")> _
    HIA

    <System.Xml.Serialization.XmlEnum(Name:="HPB")> _
    HPB

    <System.Xml.Serialization.XmlEnum(Name:="HCA")> _
    HCA

    <System.Xml.Serialization.XmlEnum(Name:="HCS")> _
    HCS

    <System.Xml.Serialization.XmlEnum(Name:="HPD")> _
    HPD

    <System.Xml.Serialization.XmlEnum(Name:="HTD")> _
    HTD

    <System.Xml.Serialization.XmlEnum(Name:="HVU")> _
    HVU

    <System.Xml.Serialization.XmlEnum(Name:="HVD")> _
    HVD

    <System.Xml.Serialization.XmlEnum(Name:="HVT")> _
    HVT

    <System.Xml.Serialization.XmlEnum(Name:="HVE")> _
    HVE

    <System.Xml.Serialization.XmlEnum(Name:="HEV")> _
    HEV

    <System.Xml.Serialization.XmlEnum(Name:="FDL")> _
    FDL

    <System.Xml.Serialization.XmlEnum(Name:="FUL")> _
    FUL

    <System.Xml.Serialization.XmlEnum(Name:="HVS")> _
    HVS

    ''' <summary>
    ''' Same text as CurrencyCode.HKD; the two are separate values of separate types.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="HKD")> _
    HKD

    <System.Xml.Serialization.XmlEnum(Name:="HAA")> _
    HAA

    <System.Xml.Serialization.XmlEnum(Name:="AAE")> _
    AAE

    <System.Xml.Serialization.XmlEnum(Name:="AEA")> _
    AEA

    <System.Xml.Serialization.XmlEnum(Name:="AIA")> _
    AIA

    <System.Xml.Serialization.XmlEnum(Name:="AKA")> _
    AKA

    <System.Xml.Serialization.XmlEnum(Name:="AWV")> _
    AWV

    <System.Xml.Serialization.XmlEnum(Name:="AZM")> _
    AZM

    <System.Xml.Serialization.XmlEnum(Name:="AZV")> _
    AZV

    ''' <summary>
    ''' Member names with digits, such as AZ2, AZ4, DT2 and MC4, are valid identifiers because they
    ''' begin with a letter. They need no brackets, unlike CurrencyCode.TRY.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="AZ2")> _
    AZ2

    <System.Xml.Serialization.XmlEnum(Name:="AZ4")> _
    AZ4

    <System.Xml.Serialization.XmlEnum(Name:="DDG")> _
    DDG

    <System.Xml.Serialization.XmlEnum(Name:="DHB")> _
    DHB

    <System.Xml.Serialization.XmlEnum(Name:="DTE")> _
    DTE

    <System.Xml.Serialization.XmlEnum(Name:="DTI")> _
    DTI

    <System.Xml.Serialization.XmlEnum(Name:="DTM")> _
    DTM

    <System.Xml.Serialization.XmlEnum(Name:="DTV")> _
    DTV

    <System.Xml.Serialization.XmlEnum(Name:="DT2")> _
    DT2

    <System.Xml.Serialization.XmlEnum(Name:="DT4")> _
    DT4

    <System.Xml.Serialization.XmlEnum(Name:="EAB")> _
    EAB

    <System.Xml.Serialization.XmlEnum(Name:="ECS")> _
    ECS

    <System.Xml.Serialization.XmlEnum(Name:="EDC")> _
    EDC

    <System.Xml.Serialization.XmlEnum(Name:="EEA")> _
    EEA

    <System.Xml.Serialization.XmlEnum(Name:="EEZ")> _
    EEZ

    <System.Xml.Serialization.XmlEnum(Name:="EIB")> _
    EIB

    <System.Xml.Serialization.XmlEnum(Name:="EIK")> _
    EIK

    <System.Xml.Serialization.XmlEnum(Name:="ESA")> _
    ESA

    <System.Xml.Serialization.XmlEnum(Name:="ESM")> _
    ESM

    <System.Xml.Serialization.XmlEnum(Name:="ESR")> _
    ESR

    <System.Xml.Serialization.XmlEnum(Name:="ESZ")> _
    ESZ

    <System.Xml.Serialization.XmlEnum(Name:="ESU")> _
    ESU

    <System.Xml.Serialization.XmlEnum(Name:="EUE")> _
    EUE

    <System.Xml.Serialization.XmlEnum(Name:="GAB")> _
    GAB

    <System.Xml.Serialization.XmlEnum(Name:="GAK")> _
    GAK

    <System.Xml.Serialization.XmlEnum(Name:="GKT")> _
    GKT

    <System.Xml.Serialization.XmlEnum(Name:="IDD")> _
    IDD

    <System.Xml.Serialization.XmlEnum(Name:="IIB")> _
    IIB

    <System.Xml.Serialization.XmlEnum(Name:="IIK")> _
    IIK

    <System.Xml.Serialization.XmlEnum(Name:="INT")> _
    INT

    <System.Xml.Serialization.XmlEnum(Name:="IZG")> _
    IZG

    <System.Xml.Serialization.XmlEnum(Name:="IZL")> _
    IZL

    <System.Xml.Serialization.XmlEnum(Name:="IZV")> _
    IZV

    <System.Xml.Serialization.XmlEnum(Name:="MAO")> _
    MAO

    <System.Xml.Serialization.XmlEnum(Name:="MCV")> _
    MCV

    <System.Xml.Serialization.XmlEnum(Name:="MC2")> _
    MC2

    <System.Xml.Serialization.XmlEnum(Name:="MC4")> _
    MC4

    <System.Xml.Serialization.XmlEnum(Name:="POZ")> _
    POZ

    <System.Xml.Serialization.XmlEnum(Name:="RDT")> _
    RDT

    <System.Xml.Serialization.XmlEnum(Name:="RFT")> _
    RFT

    <System.Xml.Serialization.XmlEnum(Name:="STA")> _
    STA

    <System.Xml.Serialization.XmlEnum(Name:="VMK")> _
    VMK

    <System.Xml.Serialization.XmlEnum(Name:="WPA")> _
    WPA

    <System.Xml.Serialization.XmlEnum(Name:="WPB")> _
    WPB

    <System.Xml.Serialization.XmlEnum(Name:="WPC")> _
    WPC

    <System.Xml.Serialization.XmlEnum(Name:="WPD")> _
    WPD

    <System.Xml.Serialization.XmlEnum(Name:="INI")> _
    INI

    <System.Xml.Serialization.XmlEnum(Name:="PTK")> _
    PTK

    <System.Xml.Serialization.XmlEnum(Name:="PUB")> _
    PUB

    <System.Xml.Serialization.XmlEnum(Name:="SPR")> _
    SPR

    <System.Xml.Serialization.XmlEnum(Name:="VPB")> _
    VPB

    <System.Xml.Serialization.XmlEnum(Name:="FIN")> _
    FIN

    <System.Xml.Serialization.XmlEnum(Name:="IZS")> _
    IZS

    <System.Xml.Serialization.XmlEnum(Name:="SSP")> _
    SSP

    <System.Xml.Serialization.XmlEnum(Name:="ATA")> _
    ATA

    <System.Xml.Serialization.XmlEnum(Name:="BKA")> _
    BKA

    <System.Xml.Serialization.XmlEnum(Name:="BZK")> _
    BZK

    <System.Xml.Serialization.XmlEnum(Name:="DKI")> _
    DKI

    <System.Xml.Serialization.XmlEnum(Name:="DMI")> _
    DMI

    <System.Xml.Serialization.XmlEnum(Name:="DSW")> _
    DSW

    <System.Xml.Serialization.XmlEnum(Name:="ESG")> _
    ESG

    <System.Xml.Serialization.XmlEnum(Name:="ESP")> _
    ESP

    <System.Xml.Serialization.XmlEnum(Name:="FTB")> _
    FTB

    <System.Xml.Serialization.XmlEnum(Name:="FTD")> _
    FTD

    <System.Xml.Serialization.XmlEnum(Name:="IBK")> _
    IBK

    <System.Xml.Serialization.XmlEnum(Name:="IBW")> _
    IBW

    <System.Xml.Serialization.XmlEnum(Name:="IBU")> _
    IBU

    <System.Xml.Serialization.XmlEnum(Name:="IKK")> _
    IKK

    <System.Xml.Serialization.XmlEnum(Name:="IKU")> _
    IKU

    <System.Xml.Serialization.XmlEnum(Name:="IKW")> _
    IKW

    <System.Xml.Serialization.XmlEnum(Name:="KTH")> _
    KTH

    <System.Xml.Serialization.XmlEnum(Name:="KTR")> _
    KTR

    <System.Xml.Serialization.XmlEnum(Name:="KKZ")> _
    KKZ

    <System.Xml.Serialization.XmlEnum(Name:="TST")> _
    TST

    <System.Xml.Serialization.XmlEnum(Name:="UPD")> _
    UPD

    <System.Xml.Serialization.XmlEnum(Name:="BTU")> _
    BTU

    <System.Xml.Serialization.XmlEnum(Name:="BTD")> _
    BTD

    ''' <summary>
    ''' Last member. Codes added after it keep the integer values of all earlier members, whereas
    ''' inserting one earlier shifts every later value by one.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="HAC")> _
    HAC

End Enum

''' <summary>
''' Four members: CHK 0, TRF 1, DD 2 and TRA 3. An unassigned field holds CHK.
''' </summary>
<System.Serializable()> _
Public Enum PaymentMethod4Code

    <System.Xml.Serialization.XmlEnum(Name:="CHK")> _
    CHK

    <System.Xml.Serialization.XmlEnum(Name:="TRF")> _
    TRF

    ''' <summary>
    ''' Only two letters, unlike the three-letter codes around it. Nothing here fixes a code length,
    ''' so code that slices or pads these texts to a fixed width must allow for this one.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="DD")> _
    DD

    <System.Xml.Serialization.XmlEnum(Name:="TRA")> _
    TRA

End Enum

''' <summary>
''' HIGH is 0 and NORM is 1, so an unassigned field of this type holds HIGH, not NORM, and is
''' written as HIGH.
''' </summary>
<System.Serializable()> _
Public Enum Priority2Code

    <System.Xml.Serialization.XmlEnum(Name:="HIGH")> _
    HIGH

    <System.Xml.Serialization.XmlEnum(Name:="NORM")> _
    NORM

End Enum

''' <summary>
''' FRST 0, RCUR 1, FNAL 2 and OOFF 3, so an unassigned field holds FRST. The numbers follow
''' declaration order only and never appear in the XML.
''' </summary>
<System.Serializable()> _
Public Enum SequenceType1Code

    <System.Xml.Serialization.XmlEnum(Name:="FRST")> _
    FRST

    <System.Xml.Serialization.XmlEnum(Name:="RCUR")> _
    RCUR

    <System.Xml.Serialization.XmlEnum(Name:="FNAL")> _
    FNAL

    <System.Xml.Serialization.XmlEnum(Name:="OOFF")> _
    OOFF

End Enum

''' <summary>
''' INDA 0, INGA 1, COVE 2 and CLRG 3, so an unassigned field holds INDA. That is the same XML text
''' a Frequency1Code field writes for its value 7.
''' </summary>
<System.Serializable()> _
Public Enum SettlementMethod1Code

    <System.Xml.Serialization.XmlEnum(Name:="INDA")> _
    INDA

    <System.Xml.Serialization.XmlEnum(Name:="INGA")> _
    INGA

    <System.Xml.Serialization.XmlEnum(Name:="COVE")> _
    COVE

    ''' <summary>
    ''' Highest value, 3. Casting 4 or more into this type gives a value with no XmlEnum text, which
    ''' XmlSerializer refuses to write.
    ''' </summary>
    <System.Xml.Serialization.XmlEnum(Name:="CLRG")> _
    CLRG

End Enum
