' Maps a set of ISO 20022 camt.054.001.02 schema types onto classes that XmlSerializer can read
' and write, with every element and type placed in the schema's target namespace. Each class keeps
' its data in public double-underscore fields that carry the XML mappings, while the matching
' public properties are marked XmlIgnore, so the serializer reads and writes only the fields.
' Getters of object-typed properties create an empty instance on first read. Setters of enum,
' Boolean and Decimal properties also raise a companion Specified flag, which decides whether the
' element is written. ReportEntry2 nests several of the other classes here through its fields, and
' Option Strict Off lets implicit narrowing conversions compile throughout.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02


    ''' <summary>
    ''' The XmlType attribute fixes the schema type name and namespace for this class; the element
    ''' name it appears under is set by whichever field refers to it.
    ''' </summary>
    <System.Serializable(), _
         System.Xml.Serialization.XmlType(TypeName:="GenericAccountIdentification1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class GenericAccountIdentification1

        ''' <summary>
        ''' With IsNullable False, a Nothing Id writes no Id element at all, rather than an element
        ''' marked xsi:nil, and reading XML that lacks Id leaves the field Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, _
            Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Id As String

        ''' <summary>
        ''' The GetType argument binds the SchmeNm element to AccountSchemeName1Choice. While the
        ''' field is Nothing, no SchmeNm element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(AccountSchemeName1Choice), _
            ElementName:="SchmeNm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
           Public __SchmeNm As camt_054_001_02.AccountSchemeName1Choice

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=False, _
            Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
           Public __Issr As String

        ''' <summary>
        ''' Every property wrapper in these classes carries XmlIgnore, so each value maps to XML
        ''' once, through its attributed field, and never a second time through the property.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property Id() As String
            Get
                ' A string getter has no lazy default, so an Id that was never set reads back as
                ' Nothing; callers must handle that case.
                Return __Id
            End Get
            Set(ByVal value As String)
                __Id = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SchmeNm() As camt_054_001_02.AccountSchemeName1Choice
            Get
                ' Reading SchmeNm never returns Nothing, because the first read stores a new empty
                ' AccountSchemeName1Choice in the field. After even a read-only access the
                ' serializer writes a SchmeNm element, possibly an empty one; to test for presence
                ' without this side effect, check __SchmeNm directly.
                If Me.__SchmeNm Is Nothing Then __SchmeNm = New camt_054_001_02.AccountSchemeName1Choice
                Return __SchmeNm
            End Get
            Set(ByVal value As camt_054_001_02.AccountSchemeName1Choice)
                ' Assigning Nothing removes the element from the output, but the next read through
                ' the getter puts a fresh empty instance back.
                __SchmeNm = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property Issr() As String
            Get
                ' Same behaviour as Id: the value comes back as stored, and Nothing means the Issr
                ' element is left out.
                Return __Issr
            End Get
            Set(ByVal value As String)
                __Issr = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' XmlSerializer writes these fields in their declaration order, so the order below must follow
    ''' the schema's element sequence; moving or inserting a field changes the order of the elements
    ''' in the output.
    ''' </summary>
    <System.Serializable(), _
         System.Xml.Serialization.XmlType(TypeName:="ReportEntry2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReportEntry2

        ''' <summary>
        ''' NtryRef is an optional string: when it is Nothing, no element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="NtryRef", IsNullable:=False, _
            Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __NtryRef As String

        ''' <summary>
        ''' Amt holds both the currency attribute and the decimal text of the entry amount, as the
        ''' ActiveOrHistoricCurrencyAndAmount class further down shows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.ActiveOrHistoricCurrencyAndAmount), _
            ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __Amt As camt_054_001_02.ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' An enum can never be Nothing, so this field alone cannot say whether CdtDbtInd was
        ''' given. That decision belongs to __CdtDbtIndSpecified, which XmlSerializer finds by the
        ''' field name plus "Specified".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=False, _
            Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __CdtDbtInd As camt_054_001_02.CreditDebitCode
        ''' <summary>
        ''' Starts False, so a new entry writes no CdtDbtInd even though the enum field holds its
        ''' default value. The CdtDbtInd setter turns the flag on, and reading XML that contains the
        ''' element sets it to True as well.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __CdtDbtIndSpecified As Boolean

        ''' <summary>
        ''' Example: on a new ReportEntry2, __RvslInd is False and __RvslIndSpecified is False, so
        ''' no RvslInd element appears. After RvslInd = False the flag is True, and the output gains
        ''' RvslInd with the text false.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="RvslInd", IsNullable:=False, _
            Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __RvslInd As Boolean
        ''' <summary>
        ''' This flag, not the Boolean value, is what separates "not stated" from an explicit false.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __RvslIndSpecified As Boolean

        ''' <summary>
        ''' Sts follows the same pattern as CdtDbtInd: the enum's default value is written only once
        ''' __StsSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Sts", IsNullable:=False, _
            Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __Sts As camt_054_001_02.EntryStatus2Code
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __StsSpecified As Boolean

        ''' <summary>
        ''' BookgDt and ValDt share the DateAndDateTimeChoice type but are held in separate fields,
        ''' so filling one leaves the other Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.DateAndDateTimeChoice), _
            ElementName:="BookgDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
           Public __BookgDt As camt_054_001_02.DateAndDateTimeChoice

        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.DateAndDateTimeChoice), _
          ElementName:="ValDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
          Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
          EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __ValDt As camt_054_001_02.DateAndDateTimeChoice

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AcctSvcrRef", IsNullable:=False, _
            Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __AcctSvcrRef As String

        ''' <summary>
        ''' The attribute names the item type CashBalanceAvailability2 rather than the field's
        ''' collection type, so the items appear as repeated Avlbty elements with no wrapper element
        ''' around them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.CashBalanceAvailability2), _
            ElementName:="Avlbty", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
              EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __AvlbtyCollection As camt_054_001_02.CashBalanceAvailability2Collection

        ''' <summary>
        ''' BkTxCd is a single nested structure. Like the other object fields, it is written only
        ''' when non-Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.BankTransactionCodeStructure4), _
            ElementName:="BkTxCd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
          EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __BkTxCd As camt_054_001_02.BankTransactionCodeStructure4

        ''' <summary>
        ''' ComssnWvrInd pairs a Boolean with its own Specified flag, the same way RvslInd does.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ComssnWvrInd", IsNullable:=False, _
            Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
               Public __ComssnWvrInd As Boolean
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __ComssnWvrIndSpecified As Boolean

        ''' <summary>
        ''' AddtlInfInd reuses MessageIdentification2, which is defined below, and writes its
        ''' MsgNmId and MsgId as child elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.MessageIdentification2), _
            ElementName:="AddtlInfInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __AddtlInfInd As camt_054_001_02.MessageIdentification2

        ''' <summary>
        ''' AmtDtls carries the breakdown into instructed, transaction, counter-value, announced and
        ''' proprietary amounts described in AmountAndCurrencyExchange3.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.AmountAndCurrencyExchange3), _
           ElementName:="AmtDtls", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
           Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __AmtDtls As camt_054_001_02.AmountAndCurrencyExchange3

        ''' <summary>
        ''' Charges are repeated Chrgs elements of type ChargesInformation6, written from the
        ''' collection without a wrapper, in the same way as Avlbty.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.ChargesInformation6), _
           ElementName:="Chrgs", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
           Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __ChrgsCollection As camt_054_001_02.ChargesInformation6Collection

        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.TechnicalInputChannel1Choice), _
          ElementName:="TechInptChanl", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
          Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
          EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __TechInptChanl As camt_054_001_02.TechnicalInputChannel1Choice

        ''' <summary>
        ''' Intrst and NtryDtls, the next field, are also collections whose item types appear in the
        ''' attribute, so each item becomes its own element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.TransactionInterest2), _
          ElementName:="Intrst", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
          Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
          EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __IntrstCollection As camt_054_001_02.TransactionInterest2Collection

        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.EntryDetails1), _
           ElementName:="NtryDtls", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
           Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __NtryDtlsCollection As camt_054_001_02.EntryDetails1Collection

        ''' <summary>
        ''' AddtlNtryInf is the last element in the sequence, and it is left out when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AddtlNtryInf", IsNullable:=False, _
           Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __AddtlNtryInf As String


        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property NtryRef() As String
            Get
                Return __NtryRef
            End Get
            Set(ByVal value As String)
                __NtryRef = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property Amt() As camt_054_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' The first read of Amt creates an empty amount object, so code that only inspects
                ' Amt.Value adds an Amt element to the output, with an empty currency and possibly
                ' empty text.
                If Me.__Amt Is Nothing Then __Amt = New camt_054_001_02.ActiveOrHistoricCurrencyAndAmount
                Return __Amt
            End Get
            Set(ByVal value As camt_054_001_02.ActiveOrHistoricCurrencyAndAmount)
                ' Assigning Nothing here drops the element again, until the getter is next read.
                __Amt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return __CdtDbtInd
            End Get
            Set(ByVal value As CreditDebitCode)
                ' The value is stored before the flag is raised, so the value and the flag always
                ' change together through this setter.
                __CdtDbtInd = value
                ' No property path ever clears the flag. To stop writing CdtDbtInd after it has
                ' been set, assign False to __CdtDbtIndSpecified directly.
                __CdtDbtIndSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property RvslInd() As Boolean
            Get
                Return __RvslInd
            End Get
            Set(ByVal value As Boolean)
                __RvslInd = value
                ' Even assigning False marks the element as present. This is how an explicit false
                ' differs from an omitted RvslInd.
                __RvslIndSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property Sts() As EntryStatus2Code
            Get
                Return __Sts
            End Get
            Set(ByVal value As EntryStatus2Code)
                __Sts = value
                ' Setting Sts to the enum's default value still writes it, because the flag rather
                ' than the value decides.
                __StsSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BookgDt() As camt_054_001_02.DateAndDateTimeChoice
            Get
                ' As with Amt, reading BookgDt is enough to make the serializer emit a BookgDt
                ' element, even when the choice inside it stays empty.
                If Me.__BookgDt Is Nothing Then __BookgDt = New camt_054_001_02.DateAndDateTimeChoice
                Return __BookgDt
            End Get
            Set(ByVal value As camt_054_001_02.DateAndDateTimeChoice)
                __BookgDt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ValDt() As camt_054_001_02.DateAndDateTimeChoice
            Get
                ' ValDt creates its own instance, independent of the one held in BookgDt.
                If Me.__ValDt Is Nothing Then __ValDt = New camt_054_001_02.DateAndDateTimeChoice
                Return __ValDt
            End Get
            Set(ByVal value As camt_054_001_02.DateAndDateTimeChoice)
                __ValDt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property AcctSvcrRef() As String
            Get
                Return __AcctSvcrRef
            End Get
            Set(ByVal value As String)
                __AcctSvcrRef = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AvlbtyCollection() As CashBalanceAvailability2Collection
            Get
                ' The getter lets callers add items without a null check first. An empty
                ' collection yields no Avlbty elements, so unlike the single-object getters, a
                ' read alone leaves the output unchanged.
                If Me.__AvlbtyCollection Is Nothing Then __AvlbtyCollection = New CashBalanceAvailability2Collection
                Return __AvlbtyCollection
            End Get
            Set(ByVal value As CashBalanceAvailability2Collection)
                __AvlbtyCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BkTxCd() As camt_054_001_02.BankTransactionCodeStructure4
            Get
                ' The lazily created BankTransactionCodeStructure4 is written as an empty BkTxCd
                ' element if nothing is filled in afterwards.
                If Me.__BkTxCd Is Nothing Then __BkTxCd = New camt_054_001_02.BankTransactionCodeStructure4
                Return __BkTxCd
            End Get
            Set(ByVal value As camt_054_001_02.BankTransactionCodeStructure4)
                __BkTxCd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ComssnWvrInd() As Boolean
            Get
                Return __ComssnWvrInd
            End Get
            Set(ByVal value As Boolean)
                __ComssnWvrInd = value
                ' The flag is raised for both True and False, so once set, ComssnWvrInd always
                ' appears in the output.
                __ComssnWvrIndSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AddtlInfInd() As camt_054_001_02.MessageIdentification2
            Get
                ' Reading AddtlInfInd creates a MessageIdentification2 whose two strings are
                ' Nothing, which produces an empty AddtlInfInd element.
                If Me.__AddtlInfInd Is Nothing Then __AddtlInfInd = New camt_054_001_02.MessageIdentification2
                Return __AddtlInfInd
            End Get
            Set(ByVal value As camt_054_001_02.MessageIdentification2)
                __AddtlInfInd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property AmtDtls() As camt_054_001_02.AmountAndCurrencyExchange3
            Get
                ' Reading AmtDtls creates an AmountAndCurrencyExchange3 whose five members all
                ' start as Nothing, so it writes as an empty AmtDtls until those members are
                ' filled in.
                If Me.__AmtDtls Is Nothing Then __AmtDtls = New camt_054_001_02.AmountAndCurrencyExchange3
                Return __AmtDtls
            End Get
            Set(ByVal value As camt_054_001_02.AmountAndCurrencyExchange3)
                __AmtDtls = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ChrgsCollection() As camt_054_001_02.ChargesInformation6Collection
            Get
                ' Returns the same collection instance on every read, so items added through one
                ' reference are visible through the property later.
                If Me.__ChrgsCollection Is Nothing Then __ChrgsCollection = New camt_054_001_02.ChargesInformation6Collection
                Return __ChrgsCollection
            End Get
            Set(ByVal value As camt_054_001_02.ChargesInformation6Collection)
                __ChrgsCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property TechInptChanl() As camt_054_001_02.TechnicalInputChannel1Choice
            Get
                ' Reading TechInptChanl creates an empty TechnicalInputChannel1Choice, which then
                ' appears in the output.
                If Me.__TechInptChanl Is Nothing Then __TechInptChanl = New camt_054_001_02.TechnicalInputChannel1Choice
                Return __TechInptChanl
            End Get
            Set(ByVal value As camt_054_001_02.TechnicalInputChannel1Choice)
                __TechInptChanl = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property IntrstCollection() As camt_054_001_02.TransactionInterest2Collection
            Get
                ' Like the other collection getters, this one guarantees a non-Nothing list
                ' without adding any element to the output.
                If Me.__IntrstCollection Is Nothing Then __IntrstCollection = New camt_054_001_02.TransactionInterest2Collection
                Return __IntrstCollection
            End Get
            Set(ByVal value As camt_054_001_02.TransactionInterest2Collection)
                __IntrstCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property NtryDtlsCollection() As camt_054_001_02.EntryDetails1Collection
            Get
                ' Entry details are added through this collection, and its items serialize as
                ' repeated NtryDtls elements in the order they were added.
                If Me.__NtryDtlsCollection Is Nothing Then __NtryDtlsCollection = New camt_054_001_02.EntryDetails1Collection
                Return __NtryDtlsCollection
            End Get
            Set(ByVal value As camt_054_001_02.EntryDetails1Collection)
                __NtryDtlsCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property AddtlNtryInf() As String
            Get
                ' AddtlNtryInf behaves like the other string properties: Nothing reads back as
                ' Nothing and is left out of the output.
                Return __AddtlNtryInf
            End Get
            Set(ByVal value As String)
                __AddtlNtryInf = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs an amount with optional currency exchange information. AmountAndCurrencyExchange3 uses
    ''' it for each of its four single-amount elements.
    ''' </summary>
    <System.Serializable(), _
         System.Xml.Serialization.XmlType(TypeName:="AmountAndCurrencyExchangeDetails3", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountAndCurrencyExchangeDetails3

        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.ActiveOrHistoricCurrencyAndAmount), _
          ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
          Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
          EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public __Amt As camt_054_001_02.ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' CcyXchg is optional: it is written only when the field is non-Nothing, which includes
        ''' the case where the getter has been read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.CurrencyExchange5), _
           ElementName:="CcyXchg", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
           Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
         Public __CcyXchg As camt_054_001_02.CurrencyExchange5


        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property Amt() As camt_054_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' Reading Amt through the property creates the amount object, so the Amt element
                ' appears in the output even when it was only read.
                If Me.__Amt Is Nothing Then __Amt = New camt_054_001_02.ActiveOrHistoricCurrencyAndAmount
                Return __Amt
            End Get
            Set(ByVal value As camt_054_001_02.ActiveOrHistoricCurrencyAndAmount)
                __Amt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property CcyXchg() As camt_054_001_02.CurrencyExchange5
            Get
                ' The first read of CcyXchg stores a new CurrencyExchange5, and from then on a
                ' CcyXchg element is written with whatever that object holds.
                If Me.__CcyXchg Is Nothing Then __CcyXchg = New camt_054_001_02.CurrencyExchange5
                Return __CcyXchg
            End Get
            Set(ByVal value As camt_054_001_02.CurrencyExchange5)
                __CcyXchg = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds two optional string identifiers, each written as its own qualified element only when
    ''' it is not Nothing.
    ''' </summary>
    <System.Serializable(), _
           System.Xml.Serialization.XmlType(TypeName:="MessageIdentification2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class MessageIdentification2

        ''' <summary>
        ''' MsgNmId comes before MsgId in the declaration, so that is the order in which the two
        ''' elements are written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="MsgNmId", IsNullable:=False, _
       Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
       EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public __MsgNmId As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="MsgId", IsNullable:=False, _
           Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public __MsgId As String


        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property MsgNmId() As String
            Get
                ' No lazy default: an unset MsgNmId reads as Nothing.
                Return __MsgNmId
            End Get
            Set(ByVal value As String)
                __MsgNmId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
       Public Property MsgId() As String
            Get
                Return __MsgId
            End Get
            Set(ByVal value As String)
                __MsgId = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds both alternatives of the choice as plain strings. Both are written when both are
    ''' non-Nothing, because the class keeps no rule that only one of them is set.
    ''' </summary>
    <System.Serializable(), _
           System.Xml.Serialization.XmlType(TypeName:="ClearingSystemIdentification2Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ClearingSystemIdentification2Choice

        ''' <summary>
        ''' Cd and Prtry are both strings, so which alternative is used depends only on which field
        ''' holds a value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, _
           Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
     Public __Cd As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, _
          Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
          EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
   Public __Prtry As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
     Public Property Cd() As String
            Get
                ' The getters return the stored values unchanged, which lets a caller test each
                ' one for Nothing to see which alternative arrived.
                Return __Cd
            End Get
            Set(ByVal value As String)
                __Cd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property Prtry() As String
            Get
                Return __Prtry
            End Get
            Set(ByVal value As String)
                __Prtry = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Breaks an amount down into four single optional detail elements, followed by any number of
    ''' proprietary amounts of a different detail type.
    ''' </summary>
    <System.Serializable(), _
         System.Xml.Serialization.XmlType(TypeName:="AmountAndCurrencyExchange3", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountAndCurrencyExchange3

        ''' <summary>
        ''' InstdAmt, TxAmt, CntrValAmt and AnncdPstngAmt all use AmountAndCurrencyExchangeDetails3,
        ''' each under its own element name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.AmountAndCurrencyExchangeDetails3), _
          ElementName:="InstdAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
          Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
          EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public __InstdAmt As camt_054_001_02.AmountAndCurrencyExchangeDetails3

        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.AmountAndCurrencyExchangeDetails3), _
         ElementName:="TxAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
         Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public __TxAmt As camt_054_001_02.AmountAndCurrencyExchangeDetails3

        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.AmountAndCurrencyExchangeDetails3), _
         ElementName:="CntrValAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
         Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public __CntrValAmt As camt_054_001_02.AmountAndCurrencyExchangeDetails3

        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.AmountAndCurrencyExchangeDetails3), _
         ElementName:="AnncdPstngAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
         Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public __AnncdPstngAmt As camt_054_001_02.AmountAndCurrencyExchangeDetails3

        ''' <summary>
        ''' Proprietary amounts use AmountAndCurrencyExchangeDetails4 as their item type and are
        ''' written as repeated PrtryAmt elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.AmountAndCurrencyExchangeDetails4), _
            ElementName:="PrtryAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
           Public __PrtryAmtCollection As camt_054_001_02.AmountAndCurrencyExchangeDetails4Collection


        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property InstdAmt() As camt_054_001_02.AmountAndCurrencyExchangeDetails3
            Get
                ' Reading InstdAmt creates a details object whose own Amt is still Nothing, so an
                ' empty InstdAmt element is written unless Amt is filled in afterwards.
                If Me.__InstdAmt Is Nothing Then __InstdAmt = New camt_054_001_02.AmountAndCurrencyExchangeDetails3
                Return __InstdAmt
            End Get
            Set(ByVal value As camt_054_001_02.AmountAndCurrencyExchangeDetails3)
                __InstdAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TxAmt() As camt_054_001_02.AmountAndCurrencyExchangeDetails3
            Get
                ' Same pattern for TxAmt: the first read creates the object and makes the element
                ' appear in the output.
                If Me.__TxAmt Is Nothing Then __TxAmt = New camt_054_001_02.AmountAndCurrencyExchangeDetails3
                Return __TxAmt
            End Get
            Set(ByVal value As camt_054_001_02.AmountAndCurrencyExchangeDetails3)
                __TxAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property CntrValAmt() As camt_054_001_02.AmountAndCurrencyExchangeDetails3
            Get
                ' Same pattern for CntrValAmt: a read is enough for it to be written.
                If Me.__CntrValAmt Is Nothing Then __CntrValAmt = New camt_054_001_02.AmountAndCurrencyExchangeDetails3
                Return __CntrValAmt
            End Get
            Set(ByVal value As camt_054_001_02.AmountAndCurrencyExchangeDetails3)
                __CntrValAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property AnncdPstngAmt() As camt_054_001_02.AmountAndCurrencyExchangeDetails3
            Get
                ' Same pattern for AnncdPstngAmt: a read is enough for it to be written.
                If Me.__AnncdPstngAmt Is Nothing Then __AnncdPstngAmt = New camt_054_001_02.AmountAndCurrencyExchangeDetails3
                Return __AnncdPstngAmt
            End Get
            Set(ByVal value As camt_054_001_02.AmountAndCurrencyExchangeDetails3)
                __AnncdPstngAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property PrtryAmtCollection() As camt_054_001_02.AmountAndCurrencyExchangeDetails4Collection
            Get
                ' Unlike the four getters above, the collection created here adds no PrtryAmt
                ' element to the output until an item is added.
                If Me.__PrtryAmtCollection Is Nothing Then __PrtryAmtCollection = New camt_054_001_02.AmountAndCurrencyExchangeDetails4Collection
                Return __PrtryAmtCollection
            End Get
            Set(ByVal value As camt_054_001_02.AmountAndCurrencyExchangeDetails4Collection)
                __PrtryAmtCollection = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a code string with a nested family structure. Both are optional, and each is written
    ''' only when it is not Nothing.
    ''' </summary>
    <System.Serializable(), _
        System.Xml.Serialization.XmlType(TypeName:="BankTransactionCodeStructure5", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class BankTransactionCodeStructure5

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, _
           Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
           EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Cd As String

        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.BankTransactionCodeStructure6), _
         ElementName:="Fmly", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
         Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public __Fmly As camt_054_001_02.BankTransactionCodeStructure6

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property Cd() As String
            Get
                ' Cd is returned as stored, so Nothing means the element is absent.
                Return __Cd
            End Get
            Set(ByVal value As String)
                __Cd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property Fmly() As camt_054_001_02.BankTransactionCodeStructure6
            Get
                ' Reading Fmly creates an empty BankTransactionCodeStructure6, which then appears
                ' as an empty Fmly element.
                If Me.__Fmly Is Nothing Then __Fmly = New camt_054_001_02.BankTransactionCodeStructure6
                Return __Fmly
            End Get
            Set(ByVal value As camt_054_001_02.BankTransactionCodeStructure6)
                __Fmly = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Combines a currency with a decimal amount in one element. Example: Ccy = "EUR" and Value =
    ''' 12.5 serialize as an element whose Ccy attribute is EUR and whose text is 12.5.
    ''' </summary>
    <System.Serializable(), _
         System.Xml.Serialization.XmlType(TypeName:="ActiveOrHistoricCurrencyAndAmount", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' Ccy is written as an XML attribute, not as a child element. When it is Nothing, the
        ''' attribute is left out.
        ''' </summary>
        <System.Xml.Serialization.XmlAttribute(AttributeName:="Ccy", DataType:="string"), _
            EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Ccy As String

        ''' <summary>
        ''' XmlText puts the decimal as the element's own text, so this class can have no child
        ''' elements alongside it.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="decimal"), _
            EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
       Public __Value As Decimal
        ''' <summary>
        ''' Raised only by the Value setter. Being XmlIgnore, it never appears in the XML itself.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
       Public __ValueSpecified As Boolean


        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property Ccy() As String
            Get
                Return __Ccy
            End Get
            Set(ByVal value As String)
                __Ccy = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property Value() As Decimal
            Get
                ' The getter returns zero for a Decimal that was never set, so __ValueSpecified is
                ' the only way to tell that apart from an explicit zero.
                Return __Value
            End Get
            Set(ByVal value As Decimal)
                __Value = value
                ' Setting Value to 0 still raises the flag, which keeps an explicit zero distinct
                ' from a value that was never assigned.
                __ValueSpecified = True
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The code alternative is an enum with a Specified flag, and the proprietary alternative is an
    ''' object. The class keeps no rule that only one of them is filled.
    ''' </summary>
    <System.Serializable(), _
      System.Xml.Serialization.XmlType(TypeName:="ChargeType2Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ChargeType2Choice

        ''' <summary>
        ''' Because ChargeType1Code is an enum, Cd is written only when __CdSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, _
            Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __Cd As camt_054_001_02.ChargeType1Code
        ''' <summary>
        ''' Starts False, so a new ChargeType2Choice writes no Cd until the Cd setter has run or Cd
        ''' has been read from XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __CdSpecified As Boolean

        ''' <summary>
        ''' Prtry carries a GenericIdentification3 and is written whenever the field is non-Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(camt_054_001_02.GenericIdentification3), _
            ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
              EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __Prtry As camt_054_001_02.GenericIdentification3

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property Cd() As camt_054_001_02.ChargeType1Code
            Get
                Return __Cd
            End Get
            Set(ByVal value As camt_054_001_02.ChargeType1Code)
                __Cd = value
                ' After this setter runs, Cd is written, even if it holds the enum's default
                ' value.
                __CdSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
          Public Property Prtry() As camt_054_001_02.GenericIdentification3
            Get
                ' Reading Prtry stores a new GenericIdentification3. Example: setting Cd and then
                ' only reading Prtry leaves both Cd and an empty Prtry in the output.
                If Me.__Prtry Is Nothing Then __Prtry = New camt_054_001_02.GenericIdentification3
                Return __Prtry
            End Get
            Set(ByVal value As camt_054_001_02.GenericIdentification3)
                __Prtry = value
            End Set
        End Property
    End Class
End Namespace
