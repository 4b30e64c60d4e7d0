Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace camt_053_001_02

''' <summary>
''' Set of elements used to define the period of the extract.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DateTimePeriodDetails", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class DateTimePeriodDetails
    ''' <summary>
    ''' Start date time of the statement period.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="FrDtTm", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objFrDtTm As Date 'Usage: This element should be used to specify the start date time of the statement period. If the fractional parts of second is 0, then the following format must be used YYYY-MM-DDThh:mm:ss. If the fractional parts of second is other than 0, then the following format must be used YYYY-MM-DDThh:mm:ss.sss
    ''' <summary>
    ''' XmlSerializer uses this flag, matched by its name to objFrDtTm, to decide whether FrDtTm is
    ''' written. False omits the element and True writes it. On reading, the serializer sets it to
    ''' True when the element is present. XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public objFrDtTmSpecified As Boolean
    ''' <summary>
    ''' The serializer ignores the properties so that only the public fields produce elements.
    ''' Without XmlIgnore the same values would be picked up a second time as members named after
    ''' the properties.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property FrDtTm() As Date
        Get
            Return objFrDtTm
        End Get
        Set(ByVal value As Date)
            objFrDtTm = value
            ' Only assignment through this property, or through FrDtTmUtc, marks the start date as
            ' present. Assigning objFrDtTm directly leaves the flag unchanged, so the date may
            ' silently not be written.
            objFrDtTmSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' This is a converted view of objFrDtTm and is not serialized. Conversions use the machine's
    ''' current time zone, so results differ between machines with different offsets.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property FrDtTmUtc() As Date
        Get
            ' ToUniversalTime treats a value of Kind Unspecified as local time. For example, 12:00
            ' stored on a machine at UTC+2 is returned as 10:00 UTC.
            Return objFrDtTm.ToUniversalTime()
        End Get
        Set(ByVal value As Date)
            ' The value is stored converted to local time. ToLocalTime treats Kind Unspecified as
            ' UTC, so at UTC+2 both an Unspecified 10:00 and a Utc 10:00 are stored as 12:00. A
            ' value that is already Local passes unchanged.
            objFrDtTm = value.ToLocalTime()
            objFrDtTmSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' End date time of the statement period.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="ToDtTm", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objToDtTm As Date
    ''' <summary>
    ''' This flag plays the same role for ToDtTm as objFrDtTmSpecified does for FrDtTm. False omits
    ''' the end date even though objToDtTm always holds some date.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public objToDtTmSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ToDtTm() As Date
        Get
            Return objToDtTm
        End Get
        Set(ByVal value As Date)
            objToDtTm = value
            ' Only setting through this property, or through ToDtTmUtc, marks the end date as
            ' present. Direct writes to objToDtTm do not.
            objToDtTmSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' This is the UTC view of objToDtTm. It converts the same way as FrDtTmUtc, using the
    ''' machine's current time zone.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ToDtTmUtc() As Date
        Get
            Return objToDtTm.ToUniversalTime()
        End Get
        Set(ByVal value As Date)
            ' An incoming Unspecified value is read as UTC. At UTC+2, a 23:00 value becomes 01:00
            ' local time on the next day.
            objToDtTm = value.ToLocalTime()
            objToDtTmSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' Both dates start at the current local time, but their Specified flags stay False. A new
    ''' instance therefore writes neither FrDtTm nor ToDtTm until the properties are set. These
    ''' defaults only reach the output if a flag is raised directly.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Date.Now has Kind Local. If the flag is later raised without setting a date, the
        ' creation time is what gets written.
        objFrDtTm = Date.Now
        objToDtTm = Date.Now
    End Sub
End Class

''' <summary>
''' Scope
''' A trade is comprised of:
''' -number of trades
''' -sum of trades
''' Details may be provided per transaction type which is identified in a proprietary way, by means of a bank transaction code.
''' </summary>
<System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="TotalTransactions2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class TotalTransactions2
    ''' <summary>
    ''' Total number and sum of entries, whether credit or debit, summed together. This element can be used to cross-check the sum of credit entry and debit entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(NumberAndSumOfTransactions2), ElementName:="TtlNtries", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTtlNtries As NumberAndSumOfTransactions2

    ''' <summary>
    ''' Total number and sum of entries with credit balance indicator.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(NumberAndSumOfTransactions1), ElementName:="TtlCdtNtries", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTtlCdtNtries As NumberAndSumOfTransactions1

    ''' <summary>
    ''' Total number and sum of entries with debit balance indicator.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(NumberAndSumOfTransactions1), ElementName:="TtlDbtNtries", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTtlDbtNtries As NumberAndSumOfTransactions1

    ''' <summary>
    ''' Total number and sum of entries per bank transaction code.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(TotalsPerBankTransactionCode2), ElementName:="TtlNtriesPerBkTxCd", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTtlNtriesPerBkTxCdCollection As TotalsPerBankTransactionCode2Collection

    ''' <summary>
    ''' The getter never returns Nothing. When no value is set, it creates an empty
    ''' NumberAndSumOfTransactions2 and stores it. From then on the field is non-Nothing, so the
    ''' serializer writes a TtlNtries element even if nothing was filled in. To test whether totals
    ''' were present in a read file, check objTtlNtries rather than this property.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TtlNtries() As NumberAndSumOfTransactions2
        Get
            If objTtlNtries Is Nothing Then objTtlNtries = New NumberAndSumOfTransactions2()

            Return objTtlNtries
        End Get
        Set(ByVal value As NumberAndSumOfTransactions2)
            objTtlNtries = value
        End Set
    End Property

    ''' <summary>
    ''' This getter creates and keeps an empty NumberAndSumOfTransactions1 on first read. That adds
    ''' a TtlCdtNtries element on output even when no credit totals exist.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TtlCdtNtries() As NumberAndSumOfTransactions1
        Get
            If objTtlCdtNtries Is Nothing Then objTtlCdtNtries = New NumberAndSumOfTransactions1()

            Return objTtlCdtNtries
        End Get
        Set(ByVal value As NumberAndSumOfTransactions1)
            objTtlCdtNtries = value
        End Set
    End Property

    ''' <summary>
    ''' This getter creates and keeps an empty object the same way. Reading it adds a TtlDbtNtries
    ''' element on output even when no debit totals exist.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TtlDbtNtries() As NumberAndSumOfTransactions1
        Get
            If objTtlDbtNtries Is Nothing Then objTtlDbtNtries = New NumberAndSumOfTransactions1()

            Return objTtlDbtNtries
        End Get
        Set(ByVal value As NumberAndSumOfTransactions1)
            objTtlDbtNtries = value
        End Set
    End Property

    ''' <summary>
    ''' The collection is created on first read. Each item is written as its own TtlNtriesPerBkTxCd
    ''' element with no wrapper, so an empty collection adds nothing to the output. Unlike the
    ''' single-object getters, reading this one is harmless.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TtlNtriesPerBkTxCdCollection() As TotalsPerBankTransactionCode2Collection
        Get
            If objTtlNtriesPerBkTxCdCollection Is Nothing Then objTtlNtriesPerBkTxCdCollection = New TotalsPerBankTransactionCode2Collection()

            Return objTtlNtriesPerBkTxCdCollection
        End Get
        Set(ByVal value As TotalsPerBankTransactionCode2Collection)
            objTtlNtriesPerBkTxCdCollection = value
        End Set
    End Property

End Class

''' <summary>
''' Specifies the format of the account number.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountSchemeName1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AccountSchemeName1Choice
    ''' <summary>
    ''' Name of the identification scheme, in a coded form as published in an external list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objCd As String 'Usage: This code is selected from ExternalAccountIdentification1Code coming from the Extrnal Code Sets excel sheet provided on ISO 20022 website under the following link: http://www.iso20022.org/documents/messages/codelists/ExternalCodeSets.xls http://www.iso20022.org/documents/messages/codelists/ExternalCodeSets.xls. 
    ''' <summary>
    ''' Cd and Prtry are alternatives of this choice type, but nothing here clears one when the
    ''' other is set. Both non-Nothing values would be written. Nothing omits the element, while an
    ''' empty string writes an empty Cd element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cd() As String
        Get
            Return objCd
        End Get
        Set(ByVal value As String)
            objCd = value
        End Set
    End Property
    ''' <summary>
    ''' Proprietary name of the identification scheme.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objPrtry As String
    ''' <summary>
    ''' This is the proprietary alternative to Cd. Set it only when Cd is Nothing, since both would
    ''' otherwise appear.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prtry() As String
        Get
            Return objPrtry
        End Get
        Set(ByVal value As String)
            objPrtry = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Account reporting for one and the same cash account of the account owner. If cash account and servicer are stated, then an investment account containing balance and, optionally, transactions information is reported. If the cash account is stated and there is no servicer present, then a main cash account containing balance and, optionally, transaction information is reported.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankToCustomerStatementV02", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class BankToCustomerStatementV02

    ''' <summary>
    ''' Set of characteristics shared by all individual transactions included in the message.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(GroupHeader42), ElementName:="GrpHdr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objGrpHdr As GroupHeader42

    ''' <summary>
    ''' Set of elements used to provide information on the account. Usage: statement, re-presentation, provision of a view to an account.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(AccountStatement2), ElementName:="Stmt", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objStmtCollection As AccountStatement2Collection

    ''' <summary>
    ''' Reading GrpHdr on an instance without a header creates an empty GroupHeader42 and keeps it.
    ''' That empty header is then written on output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property GrpHdr() As GroupHeader42
        Get
            If objGrpHdr Is Nothing Then objGrpHdr = New GroupHeader42()

            Return objGrpHdr
        End Get
        Set(ByVal value As GroupHeader42)
            objGrpHdr = value
        End Set
    End Property

    ''' <summary>
    ''' Each statement in the collection becomes one Stmt element, with no wrapper element. An empty
    ''' collection writes no Stmt at all.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property StmtCollection() As AccountStatement2Collection
        Get
            If objStmtCollection Is Nothing Then objStmtCollection = New AccountStatement2Collection()

            Return objStmtCollection
        End Get
        Set(ByVal value As AccountStatement2Collection)
            objStmtCollection = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Specifies the rate.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="RateType4Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class RateType4Choice

    ''' <summary>
    ''' Rate expressed in percentage.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Pctg", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objPctg As Decimal
    ''' <summary>
    ''' Pctg is a Decimal and can never be Nothing, so this flag alone decides whether Pctg is
    ''' written. The default value 0 is never sent while the flag is False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public objPctgSpecified As Boolean
    ''' <summary>
    ''' Value expressed as text.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Othr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objOthr As String
    ''' <summary>
    ''' Assigning 0 through this property still marks the value present and writes a zero
    ''' percentage. To drop Pctg again, set objPctgSpecified back to False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Pctg() As Decimal
        Get
            Return objPctg
        End Get
        Set(ByVal value As Decimal)
            objPctg = value
            objPctgSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' Othr has no flag: any non-Nothing string is written. If Pctg is also specified, both
    ''' alternatives appear in one rate element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Othr() As String
        Get
            Return objOthr
        End Get
        Set(ByVal value As String)
            objOthr = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Specifies a sub-entity/branch of a financial institution identified by means of a proprietary code.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryAgent2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ProprietaryAgent2
    ''' <summary>
    ''' Specifies the type of branch or financial institution.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTp As String
    ''' <summary>
    ''' Set of elements used to identify a financial institution.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="Agt", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objAgt As BranchAndFinancialInstitutionIdentification4
    ''' <summary>
    ''' Tp is a plain string. Nothing omits the element, while an empty string writes an empty Tp
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Tp() As String
        Get
            Return objTp
        End Get
        Set(ByVal value As String)
            objTp = value
        End Set
    End Property
    ''' <summary>
    ''' This getter creates and keeps an empty BranchAndFinancialInstitutionIdentification4 when
    ''' none is set. That empty Agt element is then written on output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Agt() As BranchAndFinancialInstitutionIdentification4
        Get
            If objAgt Is Nothing Then objAgt = New BranchAndFinancialInstitutionIdentification4()

            Return objAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            objAgt = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Information about the agent performing a function. Different types of agent can operate on an account owner or account servicer system.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericFinancialIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class GenericFinancialIdentification1
    ''' <summary>
    ''' Unambiguous identification of the party.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objId As String
    ''' <summary>
    ''' Short textual description of the type/format of the identifier.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(FinancialIdentificationSchemeName1Choice), ElementName:="SchmeNm", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objSchmeNm As FinancialIdentificationSchemeName1Choice
    ''' <summary>
    ''' Entity that assigns the identification.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objIssr As String
    ''' <summary>
    ''' Nothing omits Id. Only the string assigned here is written; no format is checked.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Id() As String
        Get
            Return objId
        End Get
        Set(ByVal value As String)
            objId = value
        End Set
    End Property
    ''' <summary>
    ''' Reading SchmeNm creates and keeps an empty FinancialIdentificationSchemeName1Choice. An
    ''' empty SchmeNm element then appears on output even though Id and Issr were the only values
    ''' given.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SchmeNm() As FinancialIdentificationSchemeName1Choice
        Get
            If objSchmeNm Is Nothing Then objSchmeNm = New FinancialIdentificationSchemeName1Choice()

            Return objSchmeNm
        End Get
        Set(ByVal value As FinancialIdentificationSchemeName1Choice)
            objSchmeNm = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Issr() As String
        Get
            Return objIssr
        End Get
        Set(ByVal value As String)
            objIssr = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Set of elements used to identify the parties related to the transaction.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransactionParty2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class TransactionParty2
    ''' <summary>
    ''' Initiating party.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="InitgPty", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objInitgPty As PartyIdentification32
    ''' <summary>
    ''' Party that owes an amount of money to the (ultimate) creditor.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="Dbtr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objDbtr As PartyIdentification32
    ''' <summary>
    ''' Unambiguous identification of the account of the debtor to which a debit entry will be made as a result of the transaction.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccount16), ElementName:="DbtrAcct", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objDbtrAcct As CashAccount16
    ''' <summary>
    ''' Ultimate party that owes an amount of money to the (ultimate) creditor.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="UltmtDbtr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objUltmtDbtr As PartyIdentification32
    ''' <summary>
    ''' Party to which an amount of money is due.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="Cdtr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objCdtr As PartyIdentification32
    ''' <summary>
    ''' Unambiguous identification of the account of the creditor to which a credit entry will be posted as a result of the payment transaction.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccount16), ElementName:="CdtrAcct", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objCdtrAcct As CashAccount16
    ''' <summary>
    ''' Ultimate party to which an amount of money is due.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="UltmtCdtr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objUltmtCdtr As PartyIdentification32
    ''' <summary>
    ''' Unambiguous identification of the party that trades with another party.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="TradgPty", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTradgPty As PartyIdentification32
    ''' <summary>
    ''' Unique and unambiguous identification of the party.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ProprietaryParty2), ElementName:="Prtry", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objPrtryCollection As ProprietaryParty2Collection
    ''' <summary>
    ''' Every party and account getter in this class creates and keeps an empty object when none is
    ''' set. Reading Cdtr on a statement that had no creditor therefore adds an empty Cdtr element
    ''' the next time this object is serialized. Check the obj fields for Nothing when only testing
    ''' for presence.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property InitgPty() As PartyIdentification32
        Get
            If objInitgPty Is Nothing Then objInitgPty = New PartyIdentification32()

            Return objInitgPty
        End Get
        Set(ByVal value As PartyIdentification32)
            objInitgPty = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Dbtr() As PartyIdentification32
        Get
            If objDbtr Is Nothing Then objDbtr = New PartyIdentification32()

            Return objDbtr
        End Get
        Set(ByVal value As PartyIdentification32)
            objDbtr = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DbtrAcct() As CashAccount16
        Get
            If objDbtrAcct Is Nothing Then objDbtrAcct = New CashAccount16()

            Return objDbtrAcct
        End Get
        Set(ByVal value As CashAccount16)
            objDbtrAcct = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property UltmtDbtr() As PartyIdentification32
        Get
            If objUltmtDbtr Is Nothing Then objUltmtDbtr = New PartyIdentification32()

            Return objUltmtDbtr
        End Get
        Set(ByVal value As PartyIdentification32)
            objUltmtDbtr = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cdtr() As PartyIdentification32
        Get
            If objCdtr Is Nothing Then objCdtr = New PartyIdentification32()

            Return objCdtr
        End Get
        Set(ByVal value As PartyIdentification32)
            objCdtr = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CdtrAcct() As CashAccount16
        Get
            If objCdtrAcct Is Nothing Then objCdtrAcct = New CashAccount16()

            Return objCdtrAcct
        End Get
        Set(ByVal value As CashAccount16)
            objCdtrAcct = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property UltmtCdtr() As PartyIdentification32
        Get
            If objUltmtCdtr Is Nothing Then objUltmtCdtr = New PartyIdentification32()

            Return objUltmtCdtr
        End Get
        Set(ByVal value As PartyIdentification32)
            objUltmtCdtr = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TradgPty() As PartyIdentification32
        Get
            If objTradgPty Is Nothing Then objTradgPty = New PartyIdentification32()

            Return objTradgPty
        End Get
        Set(ByVal value As PartyIdentification32)
            objTradgPty = value
        End Set
    End Property
    ''' <summary>
    ''' Each ProprietaryParty2 item is written as its own Prtry element. The collection is created
    ''' on first read, and an empty collection writes nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PrtryCollection() As ProprietaryParty2Collection
        Get
            If objPrtryCollection Is Nothing Then objPrtryCollection = New ProprietaryParty2Collection()

            Return objPrtryCollection
        End Get
        Set(ByVal value As ProprietaryParty2Collection)
            objPrtryCollection = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Information that locates and identifies a specific party.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PersonIdentification5", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class PersonIdentification5
    ''' <summary>
    ''' Date and place of birth of a person.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(DateAndPlaceOfBirth), ElementName:="DtAndPlcOfBirth", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objDtAndPlcOfBirth As DateAndPlaceOfBirth
    ''' <summary>
    ''' Unique and unambiguous identification of a person.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(GenericPersonIdentification1), ElementName:="Othr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objOthrCollection As GenericPersonIdentification1Collection
    ''' <summary>
    ''' This getter creates and keeps an empty DateAndPlaceOfBirth on first read. That adds a
    ''' DtAndPlcOfBirth element on output even when no birth data exists.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DtAndPlcOfBirth() As DateAndPlaceOfBirth
        Get
            If objDtAndPlcOfBirth Is Nothing Then objDtAndPlcOfBirth = New DateAndPlaceOfBirth()

            Return objDtAndPlcOfBirth
        End Get
        Set(ByVal value As DateAndPlaceOfBirth)
            objDtAndPlcOfBirth = value
        End Set
    End Property
    ''' <summary>
    ''' Each item is written as its own Othr element. The collection is created on first read, and
    ''' an empty collection adds nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OthrCollection() As GenericPersonIdentification1Collection
        Get
            If objOthrCollection Is Nothing Then objOthrCollection = New GenericPersonIdentification1Collection()

            Return objOthrCollection
        End Get
        Set(ByVal value As GenericPersonIdentification1Collection)
            objOthrCollection = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Information provided about a corporate action event.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CorporateAction1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class CorporateAction1
    ''' <summary>
    ''' Name of the identification scheme, in a coded form as published in an external list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objCd As String
    ''' <summary>
    ''' Reference number assigned to the corporate action notification, by the institution sending the notification under the corporate action.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nb", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objNb As String
    ''' <summary>
    ''' Identification of the corporate action, specific to the party operating the account that is servicing the securities account, for example, at first corporate action event notification, event is assigned a reference number, eg, 114356791 and subsequent updates of the same event are completed under the same reference number, so that the initial event and following updates of the same corporate action event can be linked.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objPrtry As String
    ''' <summary>
    ''' Cd, Nb and Prtry are independent strings with no presence flags. Each is written whenever it
    ''' is not Nothing, and an empty string produces an empty element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cd() As String
        Get
            Return objCd
        End Get
        Set(ByVal value As String)
            objCd = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Nb() As String
        Get
            Return objNb
        End Get
        Set(ByVal value As String)
            objNb = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prtry() As String
        Get
            Return objPrtry
        End Get
        Set(ByVal value As String)
            objPrtry = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Identifies the underlying debits or credits for the use of batch bookkeeping entries.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BatchInformation2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class BatchInformation2
    ''' <summary>
    ''' Message Identification of the batch.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="MsgId", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objMsgId As String
    ''' <summary>
    ''' Unambiguous identification of the original Payment Information Block to which this entry refers.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="PmtInfId", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objPmtInfId As String
    ''' <summary>
    ''' Number of individual transactions contained in the batch.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="NbOfTxs", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objNbOfTxs As String
    ''' <summary>
    ''' If the batch contains individual transactions in only one currency, this amount is equals to the total of the individual amounts contained in the batch expressed in the currency in which all individual amounts are denominated. If the batches contains transactions in multiple non-equivalent currencies, this amount equals the total debit amount used for batch bookkeeping.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="TtlAmt", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTtlAmt As ActiveOrHistoricCurrencyAndAmount
    ''' <summary>
    ''' Indicates whether the batch is a credit or a debit entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objCdtDbtInd As CreditDebitCode
    ''' <summary>
    ''' objCdtDbtInd is an enum, so it always holds a value, the enum's default when unset. This
    ''' flag alone decides whether CdtDbtInd is written. The serializer sets it to True when the
    ''' element is read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public objCdtDbtIndSpecified As Boolean
    ''' <summary>
    ''' Nothing omits MsgId. An empty string writes an empty element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property MsgId() As String
        Get
            Return objMsgId
        End Get
        Set(ByVal value As String)
            objMsgId = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PmtInfId() As String
        Get
            Return objPmtInfId
        End Get
        Set(ByVal value As String)
            objPmtInfId = value
        End Set
    End Property
    ''' <summary>
    ''' The transaction count is held as text. Nothing here checks that it is numeric or that it
    ''' matches the items in the batch; the string is written exactly as set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NbOfTxs() As String
        Get
            Return objNbOfTxs
        End Get
        Set(ByVal value As String)
            objNbOfTxs = value
        End Set
    End Property
    ''' <summary>
    ''' Reading TtlAmt creates and keeps an empty ActiveOrHistoricCurrencyAndAmount. A TtlAmt
    ''' element is then written even if no amount was given.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TtlAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If objTtlAmt Is Nothing Then objTtlAmt = New ActiveOrHistoricCurrencyAndAmount()

            Return objTtlAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            objTtlAmt = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CdtDbtInd() As CreditDebitCode
        Get
            Return objCdtDbtInd
        End Get
        Set(ByVal value As CreditDebitCode)
            objCdtDbtInd = value
            ' Only assignment through this property marks the indicator as present. Writing
            ' objCdtDbtInd directly leaves the element out unless the flag is set as well.
            objCdtDbtIndSpecified = True
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub
End Class
End Namespace
