' Maps part of the camt.054.001.02 ISO 20022 XML schema onto classes that
' System.Xml.Serialization.XmlSerializer can read and write. Each class keeps its data in public
' double-underscore fields that carry the XmlElement attributes, so the serializer reads and
' writes those fields. Same-named public properties marked XmlIgnore give calling code a
' friendlier surface. Getters for nested object members create an empty child on first read, and
' setters for members that have a Specified flag also raise that flag, which decides whether the
' element is emitted. DateTime members get a Utc companion property that converts through the
' machine's local time zone. Nested types such as AccountIdentification4Choice or Pagination are
' only referenced here and are never built beyond their default constructor.
Imports System.Xml.Serialization

Namespace camt_054_001_02

    ''' <summary>
    ''' The serializer writes Id, Tp, Ccy and Nm child elements in the order these fields are
    ''' declared, each qualified with the camt.054 namespace, so reordering the fields changes the
    ''' XML. Because IsNullable is false, any field that is Nothing is left out rather than written
    ''' as a nil element.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashAccount16", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CashAccount16

        ''' <summary>
        ''' This is the backing field the serializer actually uses, since the Id property below is
        ''' XmlIgnore. Code that bypasses the property and leaves this Nothing produces no Id
        ''' element rather than an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(AccountIdentification4Choice), ElementName:="Id", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Id As AccountIdentification4Choice

        <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccountType2), ElementName:="Tp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Tp As CashAccountType2

        ''' <summary>
        ''' The currency code is kept as free text with no check on its length or case, so any
        ''' assigned string is written verbatim and Nothing drops the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ccy", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Ccy As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Nm As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Id() As AccountIdentification4Choice
            Get
                ' Lazy creation means that merely reading Id, even just to inspect it, stores a
                ' new empty AccountIdentification4Choice in the field, and that object is then
                ' serialized as an Id element. Test __Id directly if the element must stay absent.
                If (Me.__Id Is Nothing) Then
                    Me.__Id = New AccountIdentification4Choice
                End If
                Return Me.__Id
            End Get
            Set
                Me.__Id = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Tp() As CashAccountType2
            Get
                ' This follows the same lazy pattern as Id: reading Tp on an object with no type
                ' fills __Tp, which turns an omitted Tp element into an empty one on the next
                ' serialize.
                If (Me.__Tp Is Nothing) Then
                    Me.__Tp = New CashAccountType2
                End If
                Return Me.__Tp
            End Get
            Set
                Me.__Tp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Ccy() As String
            Get
                Return Me.__Ccy
            End Get
            Set
                Me.__Ccy = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Nm() As String
            Get
                Return Me.__Nm
            End Get
            Set
                Me.__Nm = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds interest for one transaction: an amount, a direction, a type, a list of rates, a
    ''' period and a reason, serialized in that declaration order.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransactionInterest2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class TransactionInterest2

        <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Amt As ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' Whether this element is emitted is controlled by __CdtDbtIndSpecified, not by whether
        ''' the field holds a value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __CdtDbtInd As CreditDebitCode

        ''' <summary>
        ''' XmlSerializer pairs a member named X with a Boolean named XSpecified. When this flag is
        ''' False the CdtDbtInd element is skipped on write, and on read the serializer sets it to
        ''' True when the element was present. The flag is itself XmlIgnore, so it never appears in
        ''' the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __CdtDbtIndSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(GetType(InterestType1Choice), ElementName:="Tp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Tp As InterestType1Choice

        ''' <summary>
        ''' Because XmlElement is placed on a collection-typed field, each Rate3 item is written as
        ''' a sibling Rate element directly under the parent, with no wrapping list element. An
        ''' empty collection writes no Rate elements at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(Rate3), ElementName:="Rate", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __RateCollection As Rate3Collection

        <System.Xml.Serialization.XmlElementAttribute(GetType(DateTimePeriodDetails), ElementName:="FrToDt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __FrToDt As DateTimePeriodDetails

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rsn", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Rsn As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' Reading Amt when it is Nothing creates an empty amount object, which is then
                ' serialized as an Amt element with no content.
                If (Me.__Amt Is Nothing) Then
                    Me.__Amt = New ActiveOrHistoricCurrencyAndAmount
                End If
                Return Me.__Amt
            End Get
            Set
                Me.__Amt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return Me.__CdtDbtInd
            End Get
            Set
                Me.__CdtDbtInd = value
                ' Assigning through the property is what makes the value count: setting CdtDbtInd,
                ' even to its default value, flips the flag so the element is written. Writing
                ' __CdtDbtInd directly leaves the flag untouched, so the element stays omitted.
                Me.__CdtDbtIndSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Tp() As InterestType1Choice
            Get
                If (Me.__Tp Is Nothing) Then
                    Me.__Tp = New InterestType1Choice
                End If
                Return Me.__Tp
            End Get
            Set
                Me.__Tp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateCollection() As Rate3Collection
            Get
                ' The getter creates the collection on demand, so callers can add rates to it in
                ' place without a null check. The new empty collection adds no output until it
                ' holds items.
                If (Me.__RateCollection Is Nothing) Then
                    Me.__RateCollection = New Rate3Collection
                End If
                Return Me.__RateCollection
            End Get
            Set
                Me.__RateCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FrToDt() As DateTimePeriodDetails
            Get
                If (Me.__FrToDt Is Nothing) Then
                    Me.__FrToDt = New DateTimePeriodDetails
                End If
                Return Me.__FrToDt
            End Get
            Set
                Me.__FrToDt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Rsn() As String
            Get
                Return Me.__Rsn
            End Get
            Set
                Me.__Rsn = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries the same Tp, Rate, FrToDt and Rsn members as TransactionInterest2 but has no amount
    ''' and no credit/debit direction. Its accessors follow the same lazy-creation rules.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountInterest2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class AccountInterest2

        <System.Xml.Serialization.XmlElementAttribute(GetType(InterestType1Choice), ElementName:="Tp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Tp As InterestType1Choice

        <System.Xml.Serialization.XmlElementAttribute(GetType(Rate3), ElementName:="Rate", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __RateCollection As Rate3Collection

        <System.Xml.Serialization.XmlElementAttribute(GetType(DateTimePeriodDetails), ElementName:="FrToDt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __FrToDt As DateTimePeriodDetails

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rsn", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Rsn As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Tp() As InterestType1Choice
            Get
                If (Me.__Tp Is Nothing) Then
                    Me.__Tp = New InterestType1Choice
                End If
                Return Me.__Tp
            End Get
            Set
                Me.__Tp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateCollection() As Rate3Collection
            Get
                If (Me.__RateCollection Is Nothing) Then
                    Me.__RateCollection = New Rate3Collection
                End If
                Return Me.__RateCollection
            End Get
            Set
                Me.__RateCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FrToDt() As DateTimePeriodDetails
            Get
                ' Reading FrToDt creates an empty period object and so causes an FrToDt element to
                ' be emitted even when no dates were set.
                If (Me.__FrToDt Is Nothing) Then
                    Me.__FrToDt = New DateTimePeriodDetails
                End If
                Return Me.__FrToDt
            End Get
            Set
                Me.__FrToDt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Rsn() As String
            Get
                Return Me.__Rsn
            End Get
            Set
                Me.__Rsn = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Summarises a set of entries. Its Sum, TtlNetNtryAmt and CdtDbtInd members each have a
    ''' Specified flag, so a freshly constructed instance serializes only NbOfNtries, and only if
    ''' that string is not Nothing.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="NumberAndSumOfTransactions2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class NumberAndSumOfTransactions2

        ''' <summary>
        ''' The entry count is held as text rather than as a number, so no numeric validation or
        ''' arithmetic happens here; "12" and "012" are both written exactly as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="NbOfNtries", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __NbOfNtries As String

        ''' <summary>
        ''' Decimal defaults to 0, which on its own cannot be told apart from a real zero sum, so
        ''' __SumSpecified carries that distinction. For example, a new object whose Sum was never
        ''' set writes no Sum element, while assigning Sum = 0 writes a Sum element containing 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Sum", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Sum As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __SumSpecified As Boolean

        ''' <summary>
        ''' The net total of the entries as a decimal. Like Sum, it appears in the XML only after
        ''' the TtlNetNtryAmt property has been assigned or __TtlNetNtryAmtSpecified has been set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="TtlNetNtryAmt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __TtlNetNtryAmt As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __TtlNetNtryAmtSpecified As Boolean

        ''' <summary>
        ''' The direction of the net total, emitted only when __CdtDbtIndSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __CdtDbtInd As CreditDebitCode

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __CdtDbtIndSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NbOfNtries() As String
            Get
                Return Me.__NbOfNtries
            End Get
            Set
                Me.__NbOfNtries = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Sum() As Decimal
            Get
                Return Me.__Sum
            End Get
            Set
                Me.__Sum = value
                ' This is the only place in the class that turns the flag on, and no code in this
                ' class resets it. To drop Sum from the output again, a caller must set
                ' __SumSpecified back to False.
                Me.__SumSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TtlNetNtryAmt() As Decimal
            Get
                Return Me.__TtlNetNtryAmt
            End Get
            Set
                Me.__TtlNetNtryAmt = value
                ' The same rule as Sum applies: any assignment, including 0, marks TtlNetNtryAmt
                ' for output.
                Me.__TtlNetNtryAmtSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return Me.__CdtDbtInd
            End Get
            Set
                Me.__CdtDbtInd = value
                Me.__CdtDbtIndSpecified = true
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a conversion between two currencies. The string currencies and the contract id are
    ''' omitted when Nothing, while XchgRate and QtnDt rely on their Specified flags.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CurrencyExchange5", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CurrencyExchange5

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="SrcCcy", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __SrcCcy As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="TrgtCcy", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __TrgtCcy As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="UnitCcy", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __UnitCcy As String

        ''' <summary>
        ''' A rate that was never assigned through XchgRate stays at 0 with its flag False, so it is
        ''' omitted rather than written as a zero rate.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="XchgRate", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __XchgRate As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __XchgRateSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CtrctId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __CtrctId As String

        ''' <summary>
        ''' The quotation timestamp. The constructor seeds it with the current local time, but
        ''' __QtnDtSpecified stays False until QtnDt or QtnDtUtc is assigned, so that seeded value
        ''' is never written on its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="QtnDt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __QtnDt As DateTime

        ''' <summary>
        ''' A DateTime can never be Nothing, so without this flag the member would always be
        ''' written; a value of False keeps QtnDt out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __QtnDtSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SrcCcy() As String
            Get
                Return Me.__SrcCcy
            End Get
            Set
                Me.__SrcCcy = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TrgtCcy() As String
            Get
                Return Me.__TrgtCcy
            End Get
            Set
                Me.__TrgtCcy = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UnitCcy() As String
            Get
                Return Me.__UnitCcy
            End Get
            Set
                Me.__UnitCcy = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property XchgRate() As Decimal
            Get
                Return Me.__XchgRate
            End Get
            Set
                Me.__XchgRate = value
                Me.__XchgRateSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CtrctId() As String
            Get
                Return Me.__CtrctId
            End Get
            Set
                Me.__CtrctId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property QtnDt() As DateTime
            Get
                Return Me.__QtnDt
            End Get
            Set
                Me.__QtnDt = value
                ' Every assignment, including one made through QtnDtUtc, sets the flag, so the
                ' quotation date is emitted from then on.
                Me.__QtnDtSpecified = true
            End Set
        End Property

        ''' <summary>
        ''' A UTC view of QtnDt that stores nothing of its own and reads and writes through QtnDt.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property QtnDtUtc() As DateTime
            Get
                ' ToUniversalTime treats a Local or Unspecified value as local time and shifts it
                ' by the machine's offset; a value whose Kind is already Utc is returned
                ' unchanged.
                Return Me.QtnDt.ToUniversalTime()
            End Get
            Set
                ' The incoming value is converted to local time before it is stored. For example,
                ' on a machine at UTC+2, assigning 10:00 with Kind Utc stores 12:00 Local, and an
                ' Unspecified value is treated as UTC and shifted the same way. Because the
                ' assignment goes through the QtnDt setter, __QtnDtSpecified also becomes True.
                Me.QtnDt = value.ToLocalTime()
            End Set
        End Property

        Public Sub New()
            MyBase.New
            ' The seed makes the getter return the construction time rather than
            ' DateTime.MinValue. It is written straight to the field, so the Specified flag is not
            ' raised and the date is still left out of serialized output.
            Me.__QtnDt = DateTime.Now
        End Sub
    End Class

    ''' <summary>
    ''' Holds only two optional strings, a title and a name, and each is omitted from the XML when
    ''' Nothing.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxAuthorisation1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class TaxAuthorisation1

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Titl", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Titl As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Nm As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Titl() As String
            Get
                Return Me.__Titl
            End Get
            Set
                Me.__Titl = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Nm() As String
            Get
                Return Me.__Nm
            End Get
            Set
                Me.__Nm = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The message-level header: identifier, creation time, recipient, pagination and free text,
    ''' serialized in that declaration order.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="GroupHeader42", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class GroupHeader42

        ''' <summary>
        ''' The message identifier is stored as given; neither uniqueness nor length is enforced
        ''' here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="MsgId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __MsgId As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CreDtTm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __CreDtTm As DateTime

        ''' <summary>
        ''' Governs whether CreDtTm is written. It starts False even though the constructor fills
        ''' __CreDtTm.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __CreDtTmSpecified As Boolean

        ''' <summary>
        ''' The recipient party. Because IsNullable is false, a value of Nothing omits MsgRcpt
        ''' instead of writing a nil element, but merely reading the MsgRcpt property will create
        ''' one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="MsgRcpt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __MsgRcpt As PartyIdentification32

        <System.Xml.Serialization.XmlElementAttribute(GetType(Pagination), ElementName:="MsgPgntn", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __MsgPgntn As Pagination

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AddtlInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __AddtlInf As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MsgId() As String
            Get
                Return Me.__MsgId
            End Get
            Set
                Me.__MsgId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CreDtTm() As DateTime
            Get
                Return Me.__CreDtTm
            End Get
            Set
                Me.__CreDtTm = value
                ' Assigning the creation time through this property, either directly or via
                ' CreDtTmUtc, is what makes CreDtTm appear in the output.
                Me.__CreDtTmSpecified = true
            End Set
        End Property

        ''' <summary>
        ''' A UTC view of CreDtTm with the same conversions as QtnDtUtc. The getter shifts the
        ''' stored value to UTC, and the setter shifts the incoming value to local time and routes
        ''' it through CreDtTm so the Specified flag is raised.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CreDtTmUtc() As DateTime
            Get
                Return Me.CreDtTm.ToUniversalTime()
            End Get
            Set
                Me.CreDtTm = value.ToLocalTime()
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MsgRcpt() As PartyIdentification32
            Get
                ' Reading MsgRcpt on a header with no recipient creates an empty
                ' PartyIdentification32 and causes an empty MsgRcpt element to be serialized.
                If (Me.__MsgRcpt Is Nothing) Then
                    Me.__MsgRcpt = New PartyIdentification32
                End If
                Return Me.__MsgRcpt
            End Get
            Set
                Me.__MsgRcpt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MsgPgntn() As Pagination
            Get
                ' Pagination uses the same lazy creation: a read fills __MsgPgntn, so MsgPgntn is
                ' emitted even if none of its members are set.
                If (Me.__MsgPgntn Is Nothing) Then
                    Me.__MsgPgntn = New Pagination
                End If
                Return Me.__MsgPgntn
            End Get
            Set
                Me.__MsgPgntn = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AddtlInf() As String
            Get
                Return Me.__AddtlInf
            End Get
            Set
                Me.__AddtlInf = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer needs this parameterless constructor to build instances on read. When the
        ''' XML contains a CreDtTm element, the serializer replaces the seeded time and sets the
        ''' Specified flag.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Seeds the creation time with the current local time so CreDtTm returns a meaningful
            ' value when read, without marking it as Specified. To send the header with a creation
            ' time, assign CreDtTm or set __CreDtTmSpecified explicitly.
            Me.__CreDtTm = DateTime.Now
        End Sub
    End Class
End Namespace
