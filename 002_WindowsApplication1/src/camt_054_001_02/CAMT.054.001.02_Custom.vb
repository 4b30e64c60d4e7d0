' Maps part of the ISO 20022 camt.054.001.02 schema onto classes that XmlSerializer reads and
' writes. Each public double-underscore field carries the XmlElement attribute that fixes its
' element name, namespace and schema type. Each same-named property is marked XmlIgnore and only
' wraps its field for calling code. Reference-typed properties create an empty child on their
' first read, so callers can fill nested data through chained property reads without null checks,
' but any child read that way is then written to the XML. Value-typed elements have a paired
' Specified flag, which the property setters raise and which decides whether the element is
' written.
Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace camt_054_001_02

    ''' <summary>
    ''' Name plus postal address. Each element is optional in output: because IsNullable is False, a
    ''' field left as Nothing is left out rather than written as a nil element.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="NameAndAddress10", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class NameAndAddress10
        ''' <summary>
        ''' A Nothing value drops the Nm element entirely, while an empty string still writes an
        ''' empty Nm element.
        ''' </summary>
        <XmlElement(ElementName:="Nm", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Nm As String

        ''' <summary>
        ''' The Type argument tells the serializer which class to instantiate when it reads an Adr
        ''' element back.
        ''' </summary>
        <XmlElement(Type:=GetType(PostalAddress6), ElementName:="Adr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Adr As PostalAddress6

        ''' <summary>
        ''' XmlIgnore stops the serializer from also mapping this public read/write property as its
        ''' own element beside the field that already carries the Nm mapping.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Nm() As String
            Get
                Return Me.__Nm
            End Get
            Set(ByVal value As String)
                Me.__Nm = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Adr() As PostalAddress6
            Get
                ' Reading Adr when nothing is stored creates and keeps an empty PostalAddress6, so
                ' this getter never returns Nothing. After such a read, an Adr element is emitted
                ' even if none of its members were set. Test __Adr directly to check presence
                ' without creating it.
                If Me.__Adr Is Nothing Then Me.__Adr = New PostalAddress6()
                Return Me.__Adr
            End Get
            Set(ByVal value As PostalAddress6)
                ' Assigning Nothing removes the address from the output, but the next read of Adr
                ' recreates an empty one.
                Me.__Adr = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer builds instances through a public parameterless constructor when reading.
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' A date/time range whose two ends are each written only when their Specified flag is True.
    ''' Date is a value type and can never be Nothing, so the flag is the only thing that marks an
    ''' end as absent.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="DateTimePeriodDetails", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class DateTimePeriodDetails
        ''' <summary>
        ''' DataType dateTime makes the serializer read and write this field in xsd:dateTime text
        ''' form.
        ''' </summary>
        <XmlElement(ElementName:="FrDtTm", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __FrDtTm As Date

        ''' <summary>
        ''' XmlSerializer pairs a Boolean member named after another member plus "Specified" with
        ''' that member. When it is False, __FrDtTm is not written, and on reading it is set True if
        ''' FrDtTm was present. XmlIgnore keeps the flag itself out of the XML.
        ''' </summary>
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __FrDtTmSpecified As Boolean

        ''' <summary>
        ''' Written only when __ToDtTmSpecified is True, through the same naming pairing as the
        ''' start of the range.
        ''' </summary>
        <XmlElement(ElementName:="ToDtTm", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __ToDtTm As Date

        ''' <summary>
        ''' This flag is the only thing that decides whether ToDtTm appears; the stored Date is
        ''' ignored while it is False.
        ''' </summary>
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __ToDtTmSpecified As Boolean

        <XmlIgnore()> _
        Public Property FrDtTm() As Date
            Get
                ' Returns the stored value even while __FrDtTmSpecified is False. After
                ' construction with no assignment, that value is the moment the object was
                ' created, not a default Date.
                Return Me.__FrDtTm
            End Get
            Set(ByVal value As Date)
                Me.__FrDtTm = value
                ' Any assignment marks the start as present, even one that repeats the value
                ' already held. No property lowers the flag again, so omitting the start later
                ' means setting __FrDtTmSpecified to False directly.
                Me.__FrDtTmSpecified = True
            End Set
        End Property

        <XmlIgnore()> _
        Public Property FrDtTmUtc() As Date
            Get
                ' ToUniversalTime treats a stored Local or Unspecified Kind as local time. For
                ' example, on a machine at UTC+2 a stored 12:00 reads back as 10:00 UTC. A stored
                ' value of Kind Utc comes back unchanged.
                Return Me.__FrDtTm.ToUniversalTime()
            End Get
            Set(ByVal value As Date)
                ' The value is stored converted to local time, and ToLocalTime treats an
                ' Unspecified input as UTC. For example, at UTC+2, assigning 10:00 stores 12:00
                ' Local, and FrDtTmUtc then returns 10:00 again. A Local input is stored
                ' unchanged.
                Me.__FrDtTm = value.ToLocalTime()
                Me.__FrDtTmSpecified = True
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ToDtTm() As Date
            Get
                ' Like FrDtTm, returns the construction-time value if nothing was ever assigned.
                Return Me.__ToDtTm
            End Get
            Set(ByVal value As Date)
                Me.__ToDtTm = value
                ' Raising the flag here is what makes the end of the range appear in the XML.
                ' Writing __ToDtTm directly changes the value without making it appear.
                Me.__ToDtTmSpecified = True
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ToDtTmUtc() As Date
            Get
                ' Same conversion as FrDtTmUtc: a stored local 12:00 at UTC+2 reads as 10:00 UTC.
                Return Me.__ToDtTm.ToUniversalTime()
            End Get
            Set(ByVal value As Date)
                ' Stores local time, so the XML carries the local clock value, not the UTC value
                ' the caller passed in.
                Me.__ToDtTm = value.ToLocalTime()
                Me.__ToDtTmSpecified = True
            End Set
        End Property

        Public Sub New()
            ' Both ends start at the construction moment, but their Specified flags stay False. An
            ' end that is never assigned is therefore still omitted from the XML, although its
            ' getter returns this moment.
            Me.__FrDtTm = Date.Now
            Me.__ToDtTm = Date.Now
        End Sub
    End Class

    ''' <summary>
    ''' Summary totals: three single optional child elements plus a repeating per-code element. Each
    ''' child is left out of the XML until it is assigned or read through its property.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="TotalTransactions2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class TotalTransactions2
        <XmlElement(Type:=GetType(NumberAndSumOfTransactions2), ElementName:="TtlNtries", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TtlNtries As NumberAndSumOfTransactions2

        ''' <summary>
        ''' TtlCdtNtries and TtlDbtNtries share the NumberAndSumOfTransactions1 type. Only their
        ''' element names keep the two apart in the XML, so swapping the fields swaps the meaning.
        ''' </summary>
        <XmlElement(Type:=GetType(NumberAndSumOfTransactions1), ElementName:="TtlCdtNtries", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TtlCdtNtries As NumberAndSumOfTransactions1

        <XmlElement(Type:=GetType(NumberAndSumOfTransactions1), ElementName:="TtlDbtNtries", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TtlDbtNtries As NumberAndSumOfTransactions1

        ''' <summary>
        ''' XmlElement on a collection field writes each item as its own TtlNtriesPerBkTxCd element
        ''' directly inside the parent, with no wrapping list element. Type names the class created
        ''' for each item on reading. A collection that is Nothing or empty writes no element.
        ''' </summary>
        <XmlElement(Type:=GetType(TotalsPerBankTransactionCode2), ElementName:="TtlNtriesPerBkTxCd", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TtlNtriesPerBkTxCdCollection As TotalsPerBankTransactionCode2Collection

        <XmlIgnore()> _
        Public Property TtlNtries() As NumberAndSumOfTransactions2
            Get
                ' Reading TtlNtries creates an empty child that is then serialized, so inspect
                ' __TtlNtries to check for presence instead.
                If Me.__TtlNtries Is Nothing Then Me.__TtlNtries = New NumberAndSumOfTransactions2()
                Return Me.__TtlNtries
            End Get
            Set(ByVal value As NumberAndSumOfTransactions2)
                Me.__TtlNtries = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TtlCdtNtries() As NumberAndSumOfTransactions1
            Get
                ' Creates its own NumberAndSumOfTransactions1 instance, separate from the one
                ' behind TtlDbtNtries, so filling one never changes the other.
                If Me.__TtlCdtNtries Is Nothing Then Me.__TtlCdtNtries = New NumberAndSumOfTransactions1()
                Return Me.__TtlCdtNtries
            End Get
            Set(ByVal value As NumberAndSumOfTransactions1)
                Me.__TtlCdtNtries = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TtlDbtNtries() As NumberAndSumOfTransactions1
            Get
                If Me.__TtlDbtNtries Is Nothing Then Me.__TtlDbtNtries = New NumberAndSumOfTransactions1()
                Return Me.__TtlDbtNtries
            End Get
            Set(ByVal value As NumberAndSumOfTransactions1)
                Me.__TtlDbtNtries = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TtlNtriesPerBkTxCdCollection() As TotalsPerBankTransactionCode2Collection
            Get
                ' The lazily created collection starts empty, so unlike the single-object getters,
                ' reading this one alone adds nothing to the output. Items added to it are written
                ' in the collection's enumeration order.
                If Me.__TtlNtriesPerBkTxCdCollection Is Nothing Then Me.__TtlNtriesPerBkTxCdCollection = New TotalsPerBankTransactionCode2Collection()
                Return Me.__TtlNtriesPerBkTxCdCollection
            End Get
            Set(ByVal value As TotalsPerBankTransactionCode2Collection)
                ' Assigning a collection shares that instance with the caller, so later changes to
                ' it by the caller show up in this object's output.
                Me.__TtlNtriesPerBkTxCdCollection = value
            End Set
        End Property

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Choice modelled as two independent optional strings. The caller picks an alternative by
    ''' setting only one of them, because each non-null field is written.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="AccountSchemeName1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class AccountSchemeName1Choice
        ''' <summary>
        ''' A plain string field; no check ties its content to any code list, so whatever text is
        ''' set is written as is.
        ''' </summary>
        <XmlElement(ElementName:="Cd", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Cd As String

        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Prtry As String

        <XmlIgnore()> _
        Public Property Cd() As String
            Get
                ' Returns Nothing when no code is held; unlike the object-typed getters, string
                ' getters never create a value.
                Return Me.__Cd
            End Get
            Set(ByVal value As String)
                Me.__Cd = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Prtry() As String
            Get
                Return Me.__Prtry
            End Get
            Set(ByVal value As String)
                Me.__Prtry = value
            End Set
        End Property

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Choice between a single DealPric amount and a repeated Prtry list. Reading DealPric creates
    ''' an empty amount that is then written alongside any Prtry items, so when using the Prtry
    ''' alternative, leave DealPric unread or set it back to Nothing.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="TransactionPrice2Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class TransactionPrice2Choice
        <XmlElement(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="DealPric", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __DealPric As ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' Each ProprietaryPrice2 in the collection becomes a separate Prtry element with no
        ''' wrapper.
        ''' </summary>
        <XmlElement(Type:=GetType(ProprietaryPrice2), ElementName:="Prtry", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __PrtryCollection As ProprietaryPrice2Collection

        <XmlIgnore()> _
        Public Property DealPric() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' Lazy creation here means merely checking DealPric switches the output toward the
                ' deal-price alternative.
                If Me.__DealPric Is Nothing Then Me.__DealPric = New ActiveOrHistoricCurrencyAndAmount()
                Return Me.__DealPric
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.__DealPric = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property PrtryCollection() As ProprietaryPrice2Collection
            Get
                ' An empty collection created by this getter writes nothing, so reading it does
                ' not by itself select the Prtry alternative.
                If Me.__PrtryCollection Is Nothing Then Me.__PrtryCollection = New ProprietaryPrice2Collection()
                Return Me.__PrtryCollection
            End Get
            Set(ByVal value As ProprietaryPrice2Collection)
                Me.__PrtryCollection = value
            End Set
        End Property

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Choice between a percentage and a free-text Othr value. Pctg is written only when its flag
    ''' is True, so assigning only Othr yields just the Othr alternative.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="RateType4Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class RateType4Choice
        ''' <summary>
        ''' DataType decimal writes the value as xsd:decimal text, for example 1.25.
        ''' </summary>
        <XmlElement(ElementName:="Pctg", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Pctg As Decimal

        ''' <summary>
        ''' Without this flag, a zero rate could not be told apart from no rate, since Decimal
        ''' defaults to 0.
        ''' </summary>
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __PctgSpecified As Boolean

        <XmlElement(ElementName:="Othr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Othr As String

        <XmlIgnore()> _
        Public Property Pctg() As Decimal
            Get
                Return Me.__Pctg
            End Get
            Set(ByVal value As Decimal)
                Me.__Pctg = value
                ' Any assignment marks Pctg present, including 0. For example, setting Pctg to 0
                ' writes a Pctg element holding 0, while never setting it writes no Pctg element.
                Me.__PctgSpecified = True
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Othr() As String
            Get
                ' Othr is independent of the Pctg flag, so both elements are written when both are
                ' set.
                Return Me.__Othr
            End Get
            Set(ByVal value As String)
                Me.__Othr = value
            End Set
        End Property

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Proprietary agent entry: a type string plus a nested agent identification, each written only
    ''' when set or, for Agt, once read.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="ProprietaryAgent2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class ProprietaryAgent2
        <XmlElement(ElementName:="Tp", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Tp As String

        <XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="Agt", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Agt As BranchAndFinancialInstitutionIdentification4

        <XmlIgnore()> _
        Public Property Tp() As String
            Get
                Return Me.__Tp
            End Get
            Set(ByVal value As String)
                Me.__Tp = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Agt() As BranchAndFinancialInstitutionIdentification4
            Get
                ' The first read of Agt creates an empty
                ' BranchAndFinancialInstitutionIdentification4 that is then serialized, even if it
                ' stays unfilled.
                If Me.__Agt Is Nothing Then Me.__Agt = New BranchAndFinancialInstitutionIdentification4()
                Return Me.__Agt
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__Agt = value
            End Set
        End Property

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Generic identifier with an optional scheme name and issuer. Id and Issr are plain strings,
    ''' while SchmeNm is a nested object that is created on demand.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="GenericFinancialIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class GenericFinancialIdentification1
        <XmlElement(ElementName:="Id", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Id As String

        <XmlElement(Type:=GetType(FinancialIdentificationSchemeName1Choice), ElementName:="SchmeNm", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SchmeNm As FinancialIdentificationSchemeName1Choice

        <XmlElement(ElementName:="Issr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Issr As String

        <XmlIgnore()> _
        Public Property Id() As String
            Get
                ' Returns Nothing until an Id is set or read from XML, and a Nothing Id is left
                ' out of the output.
                Return Me.__Id
            End Get
            Set(ByVal value As String)
                Me.__Id = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property SchmeNm() As FinancialIdentificationSchemeName1Choice
            Get
                ' Reading SchmeNm adds an empty SchmeNm element to the output. Check __SchmeNm to
                ' test presence without adding it.
                If Me.__SchmeNm Is Nothing Then Me.__SchmeNm = New FinancialIdentificationSchemeName1Choice()
                Return Me.__SchmeNm
            End Get
            Set(ByVal value As FinancialIdentificationSchemeName1Choice)
                Me.__SchmeNm = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Issr() As String
            Get
                Return Me.__Issr
            End Get
            Set(ByVal value As String)
                Me.__Issr = value
            End Set
        End Property

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Holds eight single optional party or account elements plus a repeated Prtry list. Each
    ''' single getter creates its child on first read, so reading UltmtDbtr just to inspect it adds
    ''' an empty UltmtDbtr element to the output.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="TransactionParty2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class TransactionParty2
        <XmlElement(Type:=GetType(PartyIdentification32), ElementName:="InitgPty", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __InitgPty As PartyIdentification32

        <XmlElement(Type:=GetType(PartyIdentification32), ElementName:="Dbtr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Dbtr As PartyIdentification32

        ''' <summary>
        ''' DbtrAcct and CdtrAcct use CashAccount16, while the other six single members use
        ''' PartyIdentification32. The element name alone carries the role, so fields of the same
        ''' type must not be swapped.
        ''' </summary>
        <XmlElement(Type:=GetType(CashAccount16), ElementName:="DbtrAcct", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __DbtrAcct As CashAccount16

        <XmlElement(Type:=GetType(PartyIdentification32), ElementName:="UltmtDbtr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __UltmtDbtr As PartyIdentification32

        <XmlElement(Type:=GetType(PartyIdentification32), ElementName:="Cdtr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Cdtr As PartyIdentification32

        <XmlElement(Type:=GetType(CashAccount16), ElementName:="CdtrAcct", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __CdtrAcct As CashAccount16

        <XmlElement(Type:=GetType(PartyIdentification32), ElementName:="UltmtCdtr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __UltmtCdtr As PartyIdentification32

        <XmlElement(Type:=GetType(PartyIdentification32), ElementName:="TradgPty", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TradgPty As PartyIdentification32

        ''' <summary>
        ''' Each ProprietaryParty2 is written as its own Prtry element after being added to
        ''' PrtryCollection. Nothing or empty writes none.
        ''' </summary>
        <XmlElement(Type:=GetType(ProprietaryParty2), ElementName:="Prtry", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __PrtryCollection As ProprietaryParty2Collection

        <XmlIgnore()> _
        Public Property InitgPty() As PartyIdentification32
            Get
                ' Lazy creation: the returned object is stored, so changes made through it are
                ' kept and serialized.
                If Me.__InitgPty Is Nothing Then Me.__InitgPty = New PartyIdentification32()
                Return Me.__InitgPty
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.__InitgPty = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Dbtr() As PartyIdentification32
            Get
                If Me.__Dbtr Is Nothing Then Me.__Dbtr = New PartyIdentification32()
                Return Me.__Dbtr
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.__Dbtr = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DbtrAcct() As CashAccount16
            Get
                ' Creates a separate CashAccount16 from the one behind CdtrAcct, so the two
                ' accounts never share an instance unless the same object is assigned to both.
                If Me.__DbtrAcct Is Nothing Then Me.__DbtrAcct = New CashAccount16()
                Return Me.__DbtrAcct
            End Get
            Set(ByVal value As CashAccount16)
                Me.__DbtrAcct = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property UltmtDbtr() As PartyIdentification32
            Get
                If Me.__UltmtDbtr Is Nothing Then Me.__UltmtDbtr = New PartyIdentification32()
                Return Me.__UltmtDbtr
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.__UltmtDbtr = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Cdtr() As PartyIdentification32
            Get
                If Me.__Cdtr Is Nothing Then Me.__Cdtr = New PartyIdentification32()
                Return Me.__Cdtr
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.__Cdtr = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CdtrAcct() As CashAccount16
            Get
                If Me.__CdtrAcct Is Nothing Then Me.__CdtrAcct = New CashAccount16()
                Return Me.__CdtrAcct
            End Get
            Set(ByVal value As CashAccount16)
                Me.__CdtrAcct = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property UltmtCdtr() As PartyIdentification32
            Get
                If Me.__UltmtCdtr Is Nothing Then Me.__UltmtCdtr = New PartyIdentification32()
                Return Me.__UltmtCdtr
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.__UltmtCdtr = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TradgPty() As PartyIdentification32
            Get
                If Me.__TradgPty Is Nothing Then Me.__TradgPty = New PartyIdentification32()
                Return Me.__TradgPty
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.__TradgPty = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property PrtryCollection() As ProprietaryParty2Collection
            Get
                ' The collection getter starts empty, so reading it adds nothing until items are
                ' added.
                If Me.__PrtryCollection Is Nothing Then Me.__PrtryCollection = New ProprietaryParty2Collection()
                Return Me.__PrtryCollection
            End Get
            Set(ByVal value As ProprietaryParty2Collection)
                Me.__PrtryCollection = value
            End Set
        End Property

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Person identification with an optional birth details object and any number of Othr
    ''' identifiers.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="PersonIdentification5", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class PersonIdentification5
        <XmlElement(Type:=GetType(DateAndPlaceOfBirth), ElementName:="DtAndPlcOfBirth", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __DtAndPlcOfBirth As DateAndPlaceOfBirth

        ''' <summary>
        ''' Each GenericPersonIdentification1 in the collection is written as a separate Othr
        ''' element directly inside this object.
        ''' </summary>
        <XmlElement(Type:=GetType(GenericPersonIdentification1), ElementName:="Othr", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __OthrCollection As GenericPersonIdentification1Collection

        <XmlIgnore()> _
        Public Property DtAndPlcOfBirth() As DateAndPlaceOfBirth
            Get
                ' Reading DtAndPlcOfBirth creates an empty DateAndPlaceOfBirth that is then
                ' written. To add only Othr identifiers, use OthrCollection and leave this
                ' property unread.
                If Me.__DtAndPlcOfBirth Is Nothing Then Me.__DtAndPlcOfBirth = New DateAndPlaceOfBirth()
                Return Me.__DtAndPlcOfBirth
            End Get
            Set(ByVal value As DateAndPlaceOfBirth)
                Me.__DtAndPlcOfBirth = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property OthrCollection() As GenericPersonIdentification1Collection
            Get
                ' Empty on creation, so reading it adds nothing to the output until items are
                ' added.
                If Me.__OthrCollection Is Nothing Then Me.__OthrCollection = New GenericPersonIdentification1Collection()
                Return Me.__OthrCollection
            End Get
            Set(ByVal value As GenericPersonIdentification1Collection)
                Me.__OthrCollection = value
            End Set
        End Property

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Three independent optional strings. Each one that is non-null is written, and none of the
    ''' setters checks the others.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="CorporateAction1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class CorporateAction1
        <XmlElement(ElementName:="Cd", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Cd As String

        <XmlElement(ElementName:="Nb", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Nb As String

        ''' <summary>
        ''' Shares the element name Prtry with other classes in this namespace, but here it maps to
        ''' a plain string rather than a nested object.
        ''' </summary>
        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Prtry As String

        <XmlIgnore()> _
        Public Property Cd() As String
            Get
                Return Me.__Cd
            End Get
            Set(ByVal value As String)
                Me.__Cd = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Nb() As String
            Get
                Return Me.__Nb
            End Get
            Set(ByVal value As String)
                Me.__Nb = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Prtry() As String
            Get
                Return Me.__Prtry
            End Get
            Set(ByVal value As String)
                Me.__Prtry = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves all three strings as Nothing, so a fresh instance serializes with no child
        ''' elements.
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

End Namespace
