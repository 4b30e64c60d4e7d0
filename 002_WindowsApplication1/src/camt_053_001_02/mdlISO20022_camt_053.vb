' Declares the code lists of the camt_053_001_02 types as enums for XmlSerializer. Each member
' carries an XmlEnumAttribute that names the exact four-character text written to and read from
' the XML, so a member name could differ from the text on the wire without breaking files. Text
' that matches no listed value makes deserialization fail, so every code a counterparty may send
' has to appear here.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace camt_053_001_02
	
	<System.SerializableAttribute()> _
	Public Enum CopyDuplicate1Code
		''' <summary>
		''' Members take ordinals from 0 in listed order, so CODU is 0. A field of this type that is
		''' never set holds 0 and so serializes as CODU.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CODU")> CODU
		<System.Xml.Serialization.XmlEnumAttribute("COPY")> COPY
		<System.Xml.Serialization.XmlEnumAttribute("DUPL")> DUPL
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum CreditDebitCode
		''' <summary>
		''' CRDT is ordinal 0 and DBIT is 1, so a default-initialised value reads as credit.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CRDT")> CRDT
		<System.Xml.Serialization.XmlEnumAttribute("DBIT")> DBIT
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum DocumentType3Code
		''' <summary>
		''' DISP also appears in DocumentType5Code. The two enums are separate types that share only
		''' the text.
		''' </summary>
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
		''' There are fifteen members, numbered in order from MSIN at 0 to TSUT at 14.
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
		''' <summary>
		''' BOOK is ordinal 0, so an entry status that is never set reads as BOOK.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("BOOK")> BOOK
		<System.Xml.Serialization.XmlEnumAttribute("PDNG")> PDNG
		<System.Xml.Serialization.XmlEnumAttribute("INFO")> INFO
	End Enum
	
	<System.SerializableAttribute()> _
	Public Enum InterestType1Code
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
		''' Ordinals run in listed order: MM01 to MM12 are 0 to 11, QTR1 to QTR4 are 12 to 15, and
		''' HLF1 and HLF2 are 16 and 17. Inserting a member shifts every later ordinal but leaves
		''' the XML text unchanged.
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
