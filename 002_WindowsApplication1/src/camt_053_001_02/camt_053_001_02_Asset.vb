' Declares ISO code lists for camt_053_001_02 documents: address types, cash account types, charge
' bearers, charge types and balance types. Every member has an XmlEnumAttribute whose text equals
' its name, so the XML value is the four-letter code itself. The namespace is opened twice in this
' file, and Visual Basic merges both blocks into one namespace.
Imports System.Xml.Serialization

Namespace camt_053_001_02
'''<summary>
'''ISO AddressType2Code
'''</summary>
<System.Serializable()> _
Public Enum AddressType2Code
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

'''<summary>
'''ISO CashAccountType4Code
'''</summary>
<System.Serializable()> _
Public Enum CashAccountType4Code
    <System.Xml.Serialization.XmlEnumAttribute("CASH")> _
    CASH
    ''' <summary>
    ''' CHAR is a keyword, so the brackets escape it; the member name and its XML text are still
    ''' CHAR.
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

'''<summary>
'''ISO ChargeBearerType1Code
'''</summary>
<System.Serializable()> _
Public Enum ChargeBearerType1Code
    ''' <summary>
    ''' An unset field of this type holds DEBT, the member at 0.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DEBT")> _
    DEBT
    <System.Xml.Serialization.XmlEnumAttribute("CRED")> _
    CRED
    <System.Xml.Serialization.XmlEnumAttribute("SHAR")> _
    SHAR
    <System.Xml.Serialization.XmlEnumAttribute("SLEV")> _
    SLEV
End Enum

'''<summary>
'''ISO ChargeType1Code
'''</summary>
<System.Serializable()> _
Public Enum ChargeType1Code
    <System.Xml.Serialization.XmlEnumAttribute("BRKF")> _
    BRKF
    ''' <summary>
    ''' COMM also appears in CashAccountType4Code; the two are separate types, so the same text
    ''' parses into whichever enum the field declares.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("COMM")> _
    COMM
End Enum

End Namespace
Namespace camt_053_001_02
'''<summary>
'''ISO BalanceType12Code
'''</summary>
<System.Serializable()> _
Public Enum BalanceType12Code
    ''' <summary>
    ''' Ten balance codes run from XPCD at 0 to INFO at 9, so a field of this type left unset holds
    ''' XPCD.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("XPCD")> _
    XPCD
    <System.Xml.Serialization.XmlEnumAttribute("OPAV")> _
    OPAV
    <System.Xml.Serialization.XmlEnumAttribute("ITAV")> _
    ITAV
    <System.Xml.Serialization.XmlEnumAttribute("CLAV")> _
    CLAV
    <System.Xml.Serialization.XmlEnumAttribute("FWAV")> _
    FWAV
    <System.Xml.Serialization.XmlEnumAttribute("CLBD")> _
    CLBD
    <System.Xml.Serialization.XmlEnumAttribute("ITBD")> _
    ITBD
    <System.Xml.Serialization.XmlEnumAttribute("OPBD")> _
    OPBD
    <System.Xml.Serialization.XmlEnumAttribute("PRCD")> _
    PRCD
    <System.Xml.Serialization.XmlEnumAttribute("INFO")> _
    INFO
End Enum

End Namespace
