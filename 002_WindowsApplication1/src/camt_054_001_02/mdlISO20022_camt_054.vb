' Declares the enum code lists used by the camt_054_001_02 types, each member bound by
' XmlEnumAttribute to the four-character text that XmlSerializer reads and writes. Nine of the
' enums repeat the camt_053_001_02 lists with the same members in the same order. A value
' converted between the two namespaces by its integer therefore keeps its meaning only while both
' lists stay aligned. The other four enums, covering addresses, account types and charges, exist
' only here. Text that matches no member makes deserialization fail.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace camt_054_001_02
	
	<System.SerializableAttribute()> _
	Public Enum AddressType2Code
		''' <summary>
		''' ADDR is ordinal 0 and DLVY is 5, so an address type that is never set reads as ADDR.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("ADDR")> ADDR
		<System.Xml.Serialization.XmlEnumAttribute("PBOX")> PBOX
		<System.Xml.Serialization.XmlEnumAttribute("HOME")> HOME
		<System.Xml.Serialization.XmlEnumAttribute("BIZZ")> BIZZ
		<System.Xml.Serialization.XmlEnumAttribute("MLTO")> MLTO
		<System.Xml.Serialization.XmlEnumAttribute("DLVY")> DLVY
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum CashAccountType4Code
		''' <summary>
		''' There are sixteen members, from CASH at 0 to ODFT at 15. COMM here and COMM in
		''' ChargeType1Code are unrelated values of different types.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CASH")> CASH
		''' <summary>
		''' CHAR is a Visual Basic keyword, so the member is written in brackets. The brackets are
		''' not part of the name, and the attribute still maps the member to the text CHAR.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CHAR")> [CHAR]
		<System.Xml.Serialization.XmlEnumAttribute("COMM")> COMM
		<System.Xml.Serialization.XmlEnumAttribute("TAXE")> TAXE
		<System.Xml.Serialization.XmlEnumAttribute("CISH")> CISH
		<System.Xml.Serialization.XmlEnumAttribute("TRAS")> TRAS
		<System.Xml.Serialization.XmlEnumAttribute("SACC")> SACC
		<System.Xml.Serialization.XmlEnumAttribute("CACC")> CACC
		<System.Xml.Serialization.XmlEnumAttribute("SVGS")> SVGS
		<System.Xml.Serialization.XmlEnumAttribute("ONDP")> ONDP
		<System.Xml.Serialization.XmlEnumAttribute("MGLD")> MGLD
		<System.Xml.Serialization.XmlEnumAttribute("NREX")> NREX
		<System.Xml.Serialization.XmlEnumAttribute("MOMA")> MOMA
		<System.Xml.Serialization.XmlEnumAttribute("LOAN")> LOAN
		<System.Xml.Serialization.XmlEnumAttribute("SLRY")> SLRY
		<System.Xml.Serialization.XmlEnumAttribute("ODFT")> ODFT
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum ChargeBearerType1Code
		''' <summary>
		''' DEBT is ordinal 0, so a default-initialised charge bearer reads as DEBT; CRED is 1, SHAR
		''' is 2 and SLEV is 3.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("DEBT")> DEBT
		<System.Xml.Serialization.XmlEnumAttribute("CRED")> CRED
		<System.Xml.Serialization.XmlEnumAttribute("SHAR")> SHAR
		<System.Xml.Serialization.XmlEnumAttribute("SLEV")> SLEV
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum ChargeType1Code
		''' <summary>
		''' BRKF is ordinal 0 and COMM is 1.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("BRKF")> BRKF
		<System.Xml.Serialization.XmlEnumAttribute("COMM")> COMM
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum CopyDuplicate1Code
		''' <summary>
		''' This enum has the same text and ordinals as the camt_053_001_02 copy but is a distinct
		''' type. Code that handles both namespaces therefore needs a conversion between them.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CODU")> CODU
		<System.Xml.Serialization.XmlEnumAttribute("COPY")> COPY
		<System.Xml.Serialization.XmlEnumAttribute("DUPL")> DUPL
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum CreditDebitCode
		''' <summary>
		''' CRDT is 0 here as in the camt_053_001_02 list, so an unset credit/debit value reads as
		''' credit in both models.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CRDT")> CRDT
		<System.Xml.Serialization.XmlEnumAttribute("DBIT")> DBIT
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum DocumentType3Code
		<System.Xml.Serialization.XmlEnumAttribute("RADM")> RADM
		<System.Xml.Serialization.XmlEnumAttribute("RPIN")> RPIN
		<System.Xml.Serialization.XmlEnumAttribute("FXDR")> FXDR
		<System.Xml.Serialization.XmlEnumAttribute("DISP")> DISP
		<System.Xml.Serialization.XmlEnumAttribute("PUOR")> PUOR
		<System.Xml.Serialization.XmlEnumAttribute("SCOR")> SCOR
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum DocumentType5Code
		''' <summary>
		''' The ordinals run from MSIN at 0 to TSUT at 14, matching the camt_053_001_02 copy member
		''' for member.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("MSIN")> MSIN
		<System.Xml.Serialization.XmlEnumAttribute("CNFA")> CNFA
		<System.Xml.Serialization.XmlEnumAttribute("DNFA")> DNFA
		<System.Xml.Serialization.XmlEnumAttribute("CINV")> CINV
		<System.Xml.Serialization.XmlEnumAttribute("CREN")> CREN
		<System.Xml.Serialization.XmlEnumAttribute("DEBN")> DEBN
		<System.Xml.Serialization.XmlEnumAttribute("HIRI")> HIRI
		<System.Xml.Serialization.XmlEnumAttribute("SBIN")> SBIN
		<System.Xml.Serialization.XmlEnumAttribute("CMCN")> CMCN
		<System.Xml.Serialization.XmlEnumAttribute("SOAC")> SOAC
		<System.Xml.Serialization.XmlEnumAttribute("DISP")> DISP
		<System.Xml.Serialization.XmlEnumAttribute("BOLD")> BOLD
		<System.Xml.Serialization.XmlEnumAttribute("VCHR")> VCHR
		<System.Xml.Serialization.XmlEnumAttribute("AROI")> AROI
		<System.Xml.Serialization.XmlEnumAttribute("TSUT")> TSUT
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum EntryStatus2Code
		<System.Xml.Serialization.XmlEnumAttribute("BOOK")> BOOK
		<System.Xml.Serialization.XmlEnumAttribute("PDNG")> PDNG
		<System.Xml.Serialization.XmlEnumAttribute("INFO")> INFO
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum InterestType1Code
		''' <summary>
		''' INDY is ordinal 0 and OVRN is 1.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("INDY")> INDY
		<System.Xml.Serialization.XmlEnumAttribute("OVRN")> OVRN
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum NamePrefix1Code
		<System.Xml.Serialization.XmlEnumAttribute("DOCT")> DOCT
		<System.Xml.Serialization.XmlEnumAttribute("MIST")> MIST
		<System.Xml.Serialization.XmlEnumAttribute("MISS")> MISS
		<System.Xml.Serialization.XmlEnumAttribute("MADM")> MADM
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum RemittanceLocationMethod2Code
		<System.Xml.Serialization.XmlEnumAttribute("FAXI")> FAXI
		<System.Xml.Serialization.XmlEnumAttribute("EDIC")> EDIC
		<System.Xml.Serialization.XmlEnumAttribute("URID")> URID
		<System.Xml.Serialization.XmlEnumAttribute("EMAL")> EMAL
		<System.Xml.Serialization.XmlEnumAttribute("POST")> POST
		<System.Xml.Serialization.XmlEnumAttribute("SMSM")> SMSM
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum TaxRecordPeriod1Code
		''' <summary>
		''' MM01 to MM12 are 0 to 11, the quarters are 12 to 15 and the halves are 16 and 17,
		''' matching the camt_053_001_02 copy.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("MM01")> MM01
		<System.Xml.Serialization.XmlEnumAttribute("MM02")> MM02
		<System.Xml.Serialization.XmlEnumAttribute("MM03")> MM03
		<System.Xml.Serialization.XmlEnumAttribute("MM04")> MM04
		<System.Xml.Serialization.XmlEnumAttribute("MM05")> MM05
		<System.Xml.Serialization.XmlEnumAttribute("MM06")> MM06
		<System.Xml.Serialization.XmlEnumAttribute("MM07")> MM07
		<System.Xml.Serialization.XmlEnumAttribute("MM08")> MM08
		<System.Xml.Serialization.XmlEnumAttribute("MM09")> MM09
		<System.Xml.Serialization.XmlEnumAttribute("MM10")> MM10
		<System.Xml.Serialization.XmlEnumAttribute("MM11")> MM11
		<System.Xml.Serialization.XmlEnumAttribute("MM12")> MM12
		<System.Xml.Serialization.XmlEnumAttribute("QTR1")> QTR1
		<System.Xml.Serialization.XmlEnumAttribute("QTR2")> QTR2
		<System.Xml.Serialization.XmlEnumAttribute("QTR3")> QTR3
		<System.Xml.Serialization.XmlEnumAttribute("QTR4")> QTR4
		<System.Xml.Serialization.XmlEnumAttribute("HLF1")> HLF1
		<System.Xml.Serialization.XmlEnumAttribute("HLF2")> HLF2
	End Enum
	
End Namespace
