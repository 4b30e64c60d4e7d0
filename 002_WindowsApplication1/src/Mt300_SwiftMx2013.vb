' Declares enums for XML message fields, each member tagged with XmlEnumAttribute so that
' XmlSerializer reads and writes the quoted code text. All are Serializable and backed by Integer,
' numbered from 0 in declaration order. XmlSerializer rejects text that matches none of the listed
' codes when it reads XML.
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Members serialize as the four-letter codes CRDT and DBIT, numbered 0 and 1.
''' </summary>
<Serializable()> _
Public Enum CreditDebitCode As Integer
    <System.Xml.Serialization.XmlEnumAttribute("CRDT")> _
    CRDT
    <System.Xml.Serialization.XmlEnumAttribute("DBIT")> _
    DBIT
End Enum
<Serializable()> _
Public Enum AccountHolderRoleType As Integer
    <System.Xml.Serialization.XmlEnumAttribute("Originator")> _
    Originator
    <System.Xml.Serialization.XmlEnumAttribute("Recipient")> _
    Recipient
    <System.Xml.Serialization.XmlEnumAttribute("Presenter")> _
    Presenter
    <System.Xml.Serialization.XmlEnumAttribute("Other")> _
    Other
End Enum
<Serializable()> _
Public Enum AccountNumberRoleType As Integer
    <System.Xml.Serialization.XmlEnumAttribute("Originator")> _
    Originator
    <System.Xml.Serialization.XmlEnumAttribute("Recipient")> _
    Recipient
    <System.Xml.Serialization.XmlEnumAttribute("Charges")> _
    Charges
    <System.Xml.Serialization.XmlEnumAttribute("Other")> _
    Other
End Enum
<Serializable()> _
Public Enum BankCodeRoleType As Integer
    <System.Xml.Serialization.XmlEnumAttribute("Originator")> _
    Originator
    <System.Xml.Serialization.XmlEnumAttribute("Recipient")> _
    Recipient
    <System.Xml.Serialization.XmlEnumAttribute("Correspondent")> _
    Correspondent
    <System.Xml.Serialization.XmlEnumAttribute("Other")> _
    Other
End Enum
<Serializable()> _
Public Enum ClearingChannel2Code As Integer
    <System.Xml.Serialization.XmlEnumAttribute("RTGS")> _
    RTGS
    <System.Xml.Serialization.XmlEnumAttribute("RTNS")> _
    RTNS
    <System.Xml.Serialization.XmlEnumAttribute("MPNS")> _
    MPNS
    <System.Xml.Serialization.XmlEnumAttribute("BOOK")> _
    BOOK
End Enum
<Serializable()> _
Public Enum AddressType2Code As Integer
    <System.Xml.Serialization.XmlEnumAttribute("ADDR")> _
    ADDR
    <System.Xml.Serialization.XmlEnumAttribute("PBOX")> _
    PBOX
    <System.Xml.Serialization.XmlEnumAttribute("HOME")> _
    HOME
    <System.Xml.Serialization.XmlEnumAttribute("BIZZ")> _
    BIZZ
    <System.Xml.Serialization.XmlEnumAttribute("MLTO")> _
    MLTO
    <System.Xml.Serialization.XmlEnumAttribute("DLVY")> _
    DLVY
End Enum
''' <summary>
''' The numeric value follows list order, not the code text: CASH is 0 and ODFT is 15.
''' </summary>
<Serializable()> _
Public Enum CashAccountType4Code As Integer
    <System.Xml.Serialization.XmlEnumAttribute("CASH")> _
    CASH
    ''' <summary>
    ''' Brackets are needed because Char is a Visual Basic keyword; the attribute still writes the
    ''' plain text CHAR.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CHAR")> _
    [CHAR]
    <System.Xml.Serialization.XmlEnumAttribute("COMM")> _
    COMM
    <System.Xml.Serialization.XmlEnumAttribute("TAXE")> _
    TAXE
    <System.Xml.Serialization.XmlEnumAttribute("CISH")> _
    CISH
    <System.Xml.Serialization.XmlEnumAttribute("TRAS")> _
    TRAS
    <System.Xml.Serialization.XmlEnumAttribute("SACC")> _
    SACC
    <System.Xml.Serialization.XmlEnumAttribute("CACC")> _
    CACC
    <System.Xml.Serialization.XmlEnumAttribute("SVGS")> _
    SVGS
    <System.Xml.Serialization.XmlEnumAttribute("ONDP")> _
    ONDP
    <System.Xml.Serialization.XmlEnumAttribute("MGLD")> _
    MGLD
    <System.Xml.Serialization.XmlEnumAttribute("NREX")> _
    NREX
    <System.Xml.Serialization.XmlEnumAttribute("MOMA")> _
    MOMA
    <System.Xml.Serialization.XmlEnumAttribute("LOAN")> _
    LOAN
    <System.Xml.Serialization.XmlEnumAttribute("SLRY")> _
    SLRY
    <System.Xml.Serialization.XmlEnumAttribute("ODFT")> _
    ODFT
End Enum
<Serializable()> _
Public Enum AuthorisationLevelType As Integer
    <System.Xml.Serialization.XmlEnumAttribute("E")> _
    E
    <System.Xml.Serialization.XmlEnumAttribute("A")> _
    A
    <System.Xml.Serialization.XmlEnumAttribute("B")> _
    B
    <System.Xml.Serialization.XmlEnumAttribute("T")> _
    T
End Enum
