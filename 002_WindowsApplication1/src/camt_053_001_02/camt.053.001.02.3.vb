' Define XmlSerializer data classes for part of the camt.053.001.02 schema, each mapping one
' schema type to .NET members in that namespace. Every class pairs a public obj-prefixed field,
' which carries the XmlElement mapping, with an XmlIgnore property that wraps it, so only the
' fields reach the XML. Getters for reference-typed members create an empty object on first read,
' so reading a property also causes its element to be written later. Value-typed optional members
' have a companion ...Specified flag that the property setter turns on, and the serializer emits
' the element only while that flag is True.
Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace camt_053_001_02
    
    ''' <summary>
    ''' Holds the quantity-or-proprietary alternative; the class itself does not limit how many of
    ''' its two fields are filled, and each field that is not Nothing is written as its own element.
    ''' </summary>
    <Serializable(),  _
     XmlTypeAttribute(TypeName:="TransactionQuantities1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
    Public Class TransactionQuantities1Choice
        
        ''' <summary>
        ''' Written as a qualified Qty element only when not Nothing; IsNullable false means a
        ''' Nothing value is left out rather than written as a nil element.
        ''' </summary>
        <XmlElementAttribute(Type:=GetType(FinancialInstrumentQuantityChoice), ElementName:="Qty", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objQty As FinancialInstrumentQuantityChoice
        
        <XmlElementAttribute(Type:=GetType(ProprietaryQuantity1), ElementName:="Prtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objPrtry As ProprietaryQuantity1
        
        ''' <summary>
        ''' Because the getter fills objQty with a new empty instance, merely reading Qty makes a
        ''' Qty element appear on the next serialization; test objQty directly to check presence
        ''' without that side effect.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property Qty() As FinancialInstrumentQuantityChoice
            Get
                If objQty Is Nothing Then objQty = New FinancialInstrumentQuantityChoice
                Return objQty
            End Get
            Set
                objQty = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property Prtry() As ProprietaryQuantity1
            Get
                ' Same lazy creation as Qty, so reading both Qty and Prtry populates both
                ' alternatives in the output.
                If objPrtry Is Nothing Then objPrtry = New ProprietaryQuantity1
                Return objPrtry
            End Get
            Set
                objPrtry = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes an amount range by a lower and an upper boundary, each its own
    ''' AmountRangeBoundary1 element.
    ''' </summary>
    <Serializable(),  _
     XmlTypeAttribute(TypeName:="FromToAmountRange", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
    Public Class FromToAmountRange
        
        ''' <summary>
        ''' FrAmt and ToAmt share one element type; only the element name tells them apart in the
        ''' XML.
        ''' </summary>
        <XmlElementAttribute(Type:=GetType(AmountRangeBoundary1), ElementName:="FrAmt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objFrAmt As AmountRangeBoundary1
        
        <XmlElementAttribute(Type:=GetType(AmountRangeBoundary1), ElementName:="ToAmt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objToAmt As AmountRangeBoundary1
        
        <XmlIgnore()>  _
        Public Property FrAmt() As AmountRangeBoundary1
            Get
                ' Lazily creates an empty lower boundary so callers can set its members without a
                ' Nothing check; the created object is then serialized even if left empty.
                If objFrAmt Is Nothing Then objFrAmt = New AmountRangeBoundary1
                Return objFrAmt
            End Get
            Set
                objFrAmt = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property ToAmt() As AmountRangeBoundary1
            Get
                ' The upper boundary is created independently of FrAmt, so reading both puts both
                ' boundaries in the output.
                If objToAmt Is Nothing Then objToAmt = New AmountRangeBoundary1
                Return objToAmt
            End Get
            Set
                objToAmt = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies the creditor reference type either by a DocumentType3Code value or by a
    ''' proprietary string.
    ''' </summary>
    <Serializable(),  _
     XmlTypeAttribute(TypeName:="CreditorReferenceType1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
    Public Class CreditorReferenceType1Choice
        
        ''' <summary>
        ''' An enum field always holds some value, so without objCdSpecified the serializer could
        ''' not tell an unset code from the enum's default member.
        ''' </summary>
        <XmlElementAttribute(ElementName:="Cd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objCd As DocumentType3Code
        
        ''' <summary>
        ''' XmlSerializer pairs this flag with objCd by name: Cd is written only while it is True,
        ''' and reading a document that contains a Cd element sets it True.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objCdSpecified As Boolean
        
        ''' <summary>
        ''' A string needs no Specified flag: a Nothing value is simply not written.
        ''' </summary>
        <XmlElementAttribute(ElementName:="Prtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objPrtry As String
        
        <XmlIgnore()>  _
        Public Property Cd() As DocumentType3Code
            Get
                ' Returns the stored code even when objCdSpecified is False, so an unset Cd reads
                ' as the enum's default member.
                Return objCd
            End Get
            Set
                objCd = value
                ' Setting Cd through the property is what marks it for output; assigning objCd
                ' directly leaves the flag unchanged and the code unwritten.
                objCdSpecified = true
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property Prtry() As String
            Get
                Return objPrtry
            End Get
            Set
                ' Nothing here clears objCdSpecified, so setting both Cd and Prtry writes both
                ' elements.
                objPrtry = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Combines a balance type, given as a code-or-proprietary choice, with a sub-type choice.
    ''' </summary>
    <Serializable(),  _
     XmlTypeAttribute(TypeName:="BalanceType12", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
    Public Class BalanceType12
        
        <XmlElementAttribute(Type:=GetType(BalanceType5Choice), ElementName:="CdOrPrtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objCdOrPrtry As BalanceType5Choice
        
        <XmlElementAttribute(Type:=GetType(BalanceSubType1Choice), ElementName:="SubTp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objSubTp As BalanceSubType1Choice
        
        <XmlIgnore()>  _
        Public Property CdOrPrtry() As BalanceType5Choice
            Get
                ' Lazy creation lets callers assign members of the choice on a fresh BalanceType12
                ' without first creating it; the new choice is then serialized.
                If objCdOrPrtry Is Nothing Then objCdOrPrtry = New BalanceType5Choice
                Return objCdOrPrtry
            End Get
            Set
                objCdOrPrtry = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property SubTp() As BalanceSubType1Choice
            Get
                ' Unlike a plain field read, this getter makes SubTp non-Nothing, so a sub-type
                ' that was absent becomes an empty SubTp element after one read.
                If objSubTp Is Nothing Then objSubTp = New BalanceSubType1Choice
                Return objSubTp
            End Get
            Set
                objSubTp = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies a referred document by type, number and a related date that is written only when
    ''' marked as set.
    ''' </summary>
    <Serializable(),  _
     XmlTypeAttribute(TypeName:="ReferredDocumentInformation3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
    Public Class ReferredDocumentInformation3
        
        <XmlElementAttribute(Type:=GetType(ReferredDocumentType2), ElementName:="Tp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objTp As ReferredDocumentType2
        
        <XmlElementAttribute(ElementName:="Nb", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objNb As String
        
        ''' <summary>
        ''' Starts as the current local date and time, but objRltdDtSpecified starts False, so this
        ''' initial value is not written unless a setter or deserialization turns the flag on.
        ''' DataType date makes the serializer write only the date part.
        ''' </summary>
        <XmlElementAttribute(ElementName:="RltdDt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objRltdDt As Date = System.DateTime.Now
        
        ''' <summary>
        ''' Paired by name with objRltdDt; the serializer sets it True when an RltdDt element is
        ''' read.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objRltdDtSpecified As Boolean
        
        <XmlIgnore()>  _
        Public Property Tp() As ReferredDocumentType2
            Get
                If objTp Is Nothing Then objTp = New ReferredDocumentType2
                Return objTp
            End Get
            Set
                objTp = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property Nb() As String
            Get
                Return objNb
            End Get
            Set
                objNb = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property RltdDt() As Date
            Get
                ' Returns the construction-time value of Now if nothing has been set or read.
                Return objRltdDt
            End Get
            Set
                objRltdDt = value
                ' Both RltdDt and RltdDtUtc set this flag, so either one is enough to put RltdDt
                ' in the output.
                objRltdDtSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Gives a UTC view of the same stored field; no separate UTC value is kept.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property RltdDtUtc() As Date
            Get
                ' Converts with the machine's time zone on every read, so on a UTC+2 machine a
                ' stored 01:00 reads back as 23:00 of the previous day.
                Return objRltdDt.ToUniversalTime()
            End Get
            Set
                ' Stores local time, and serialization then keeps only the date: 23:00 UTC set on
                ' a UTC+2 machine is stored as 01:00 local and written as the following day.
                objRltdDt = value.ToLocalTime()
                objRltdDtSpecified = true
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds an account identifier string with a scheme name choice and an issuer string.
    ''' </summary>
    <Serializable(),  _
     XmlTypeAttribute(TypeName:="GenericAccountIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
    Public Class GenericAccountIdentification1
        
        <XmlElementAttribute(ElementName:="Id", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objId As String
        
        ''' <summary>
        ''' Reference-typed, so there is no Specified flag: the element is left out of the XML while
        ''' the field is Nothing.
        ''' </summary>
        <XmlElementAttribute(Type:=GetType(AccountSchemeName1Choice), ElementName:="SchmeNm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objSchmeNm As AccountSchemeName1Choice
        
        <XmlElementAttribute(ElementName:="Issr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objIssr As String
        
        <XmlIgnore()>  _
        Public Property Id() As String
            Get
                Return objId
            End Get
            Set
                objId = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property SchmeNm() As AccountSchemeName1Choice
            Get
                ' Reading SchmeNm creates an empty scheme choice, which is then serialized as an
                ' empty SchmeNm element.
                If objSchmeNm Is Nothing Then objSchmeNm = New AccountSchemeName1Choice
                Return objSchmeNm
            End Get
            Set
                objSchmeNm = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property Issr() As String
            Get
                ' Plain pass-through like Id; a Nothing issuer is omitted from the output.
                Return objIssr
            End Get
            Set
                objIssr = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Represents one statement entry: amount, credit or debit direction, status, booking and value
    ''' dates, references, bank transaction code and repeated availability, charges, interest and
    ''' entry-detail items. Optional value-typed members rely on Specified flags; reference and
    ''' collection members are written whenever they are not Nothing.
    ''' </summary>
    <Serializable(),  _
     XmlTypeAttribute(TypeName:="ReportEntry2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
    Public Class ReportEntry2
        
        <XmlElementAttribute(ElementName:="NtryRef", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objNtryRef As String
        
        <XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objAmt As ActiveOrHistoricCurrencyAndAmount
        
        ''' <summary>
        ''' Without objCdtDbtIndSpecified set, the direction is omitted even though the field holds
        ''' the enum's default member.
        ''' </summary>
        <XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objCdtDbtInd As CreditDebitCode
        
        <XmlIgnoreAttribute(),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objCdtDbtIndSpecified As Boolean
        
        ''' <summary>
        ''' A Boolean cannot be Nothing, so objRvslIndSpecified is what separates an absent RvslInd
        ''' from an explicit false: setting RvslInd = False through the property writes a false
        ''' element, while leaving it untouched writes nothing.
        ''' </summary>
        <XmlElementAttribute(ElementName:="RvslInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objRvslInd As Boolean
        
        <XmlIgnoreAttribute(),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objRvslIndSpecified As Boolean
        
        ''' <summary>
        ''' Entry status follows the same value-plus-flag pattern as CdtDbtInd.
        ''' </summary>
        <XmlElementAttribute(ElementName:="Sts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objSts As EntryStatus2Code
        
        <XmlIgnoreAttribute(),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objStsSpecified As Boolean
        
        ''' <summary>
        ''' BookgDt and ValDt share the DateAndDateTimeChoice type and are distinguished only by
        ''' element name.
        ''' </summary>
        <XmlElementAttribute(Type:=GetType(DateAndDateTimeChoice), ElementName:="BookgDt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objBookgDt As DateAndDateTimeChoice
        
        <XmlElementAttribute(Type:=GetType(DateAndDateTimeChoice), ElementName:="ValDt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objValDt As DateAndDateTimeChoice
        
        <XmlElementAttribute(ElementName:="AcctSvcrRef", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objAcctSvcrRef As String
        
        ''' <summary>
        ''' The collection is written as one Avlbty element per item, typed as
        ''' CashBalanceAvailability2, with no wrapping element; an empty collection produces no
        ''' Avlbty elements.
        ''' </summary>
        <XmlElementAttribute(Type:=GetType(CashBalanceAvailability2), ElementName:="Avlbty", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objAvlbtyCollection As CashBalanceAvailability2Collection
        
        <XmlElementAttribute(Type:=GetType(BankTransactionCodeStructure4), ElementName:="BkTxCd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objBkTxCd As BankTransactionCodeStructure4
        
        <XmlElementAttribute(ElementName:="ComssnWvrInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objComssnWvrInd As Boolean
        
        <XmlIgnoreAttribute(),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objComssnWvrIndSpecified As Boolean
        
        ''' <summary>
        ''' Reference-typed member: written while not Nothing, and its getter creates it on first
        ''' read.
        ''' </summary>
        <XmlElementAttribute(Type:=GetType(MessageIdentification2), ElementName:="AddtlInfInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objAddtlInfInd As MessageIdentification2
        
        <XmlElementAttribute(Type:=GetType(AmountAndCurrencyExchange3), ElementName:="AmtDtls", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objAmtDtls As AmountAndCurrencyExchange3
        
        ''' <summary>
        ''' Each charges item becomes its own Chrgs element directly inside the entry, in the same
        ''' way as Avlbty.
        ''' </summary>
        <XmlElementAttribute(Type:=GetType(ChargesInformation6), ElementName:="Chrgs", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objChrgsCollection As ChargesInformation6Collection
        
        <XmlElementAttribute(Type:=GetType(TechnicalInputChannel1Choice), ElementName:="TechInptChanl", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objTechInptChanl As TechnicalInputChannel1Choice
        
        <XmlElementAttribute(Type:=GetType(TransactionInterest2), ElementName:="Intrst", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objIntrstCollection As TransactionInterest2Collection
        
        ''' <summary>
        ''' Entry details repeat NtryDtls elements directly inside the entry, one per collection
        ''' item.
        ''' </summary>
        <XmlElementAttribute(Type:=GetType(EntryDetails1), ElementName:="NtryDtls", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objNtryDtlsCollection As EntryDetails1Collection
        
        <XmlElementAttribute(ElementName:="AddtlNtryInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)>  _
        Public objAddtlNtryInf As String
        
        <XmlIgnore()>  _
        Public Property NtryRef() As String
            Get
                Return objNtryRef
            End Get
            Set
                objNtryRef = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' A fresh entry reads Amt as an empty amount object that callers can fill in
                ' place; once read, the Amt element is always present in the output.
                If objAmt Is Nothing Then objAmt = New ActiveOrHistoricCurrencyAndAmount
                Return objAmt
            End Get
            Set
                objAmt = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return objCdtDbtInd
            End Get
            Set
                objCdtDbtInd = value
                ' Setting the direction here is required for it to reach the XML.
                objCdtDbtIndSpecified = true
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property RvslInd() As Boolean
            Get
                Return objRvslInd
            End Get
            Set
                objRvslInd = value
                ' Sets the flag even when the value is False, which is what makes an explicit
                ' false reversal indicator appear.
                objRvslIndSpecified = true
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property Sts() As EntryStatus2Code
            Get
                Return objSts
            End Get
            Set
                objSts = value
                ' Status is written only after this setter runs or deserialization reads an Sts
                ' element.
                objStsSpecified = true
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property BookgDt() As DateAndDateTimeChoice
            Get
                If objBookgDt Is Nothing Then objBookgDt = New DateAndDateTimeChoice
                Return objBookgDt
            End Get
            Set
                objBookgDt = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property ValDt() As DateAndDateTimeChoice
            Get
                If objValDt Is Nothing Then objValDt = New DateAndDateTimeChoice
                Return objValDt
            End Get
            Set
                objValDt = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property AcctSvcrRef() As String
            Get
                Return objAcctSvcrRef
            End Get
            Set
                objAcctSvcrRef = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property AvlbtyCollection() As CashBalanceAvailability2Collection
            Get
                ' Returns a new empty collection on first read, so callers never see Nothing here;
                ' an empty collection adds no Avlbty elements to the output.
                If objAvlbtyCollection Is Nothing Then objAvlbtyCollection = New CashBalanceAvailability2Collection
                Return objAvlbtyCollection
            End Get
            Set
                objAvlbtyCollection = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property BkTxCd() As BankTransactionCodeStructure4
            Get
                If objBkTxCd Is Nothing Then objBkTxCd = New BankTransactionCodeStructure4
                Return objBkTxCd
            End Get
            Set
                objBkTxCd = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property ComssnWvrInd() As Boolean
            Get
                Return objComssnWvrInd
            End Get
            Set
                objComssnWvrInd = value
                ' Marks the indicator for output; as with RvslInd, False is written once it is set
                ' this way.
                objComssnWvrIndSpecified = true
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property AddtlInfInd() As MessageIdentification2
            Get
                If objAddtlInfInd Is Nothing Then objAddtlInfInd = New MessageIdentification2
                Return objAddtlInfInd
            End Get
            Set
                objAddtlInfInd = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property AmtDtls() As AmountAndCurrencyExchange3
            Get
                If objAmtDtls Is Nothing Then objAmtDtls = New AmountAndCurrencyExchange3
                Return objAmtDtls
            End Get
            Set
                objAmtDtls = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property ChrgsCollection() As ChargesInformation6Collection
            Get
                ' Same lazy creation as AvlbtyCollection; replacing the collection through the
                ' setter discards the previous one and its items.
                If objChrgsCollection Is Nothing Then objChrgsCollection = New ChargesInformation6Collection
                Return objChrgsCollection
            End Get
            Set
                objChrgsCollection = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property TechInptChanl() As TechnicalInputChannel1Choice
            Get
                If objTechInptChanl Is Nothing Then objTechInptChanl = New TechnicalInputChannel1Choice
                Return objTechInptChanl
            End Get
            Set
                objTechInptChanl = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property IntrstCollection() As TransactionInterest2Collection
            Get
                If objIntrstCollection Is Nothing Then objIntrstCollection = New TransactionInterest2Collection
                Return objIntrstCollection
            End Get
            Set
                ' Assigning Nothing here removes the Intrst elements from the output; the next get
                ' replaces it with a new empty collection.
                objIntrstCollection = value
            End Set
        End Property
        
        <XmlIgnore()>  _
        Public Property NtryDtlsCollection() As EntryDetails1Collection
            Get
                If objNtryDtlsCollection Is Nothing Then objNtryDtlsCollection = New EntryDetails1Collection
                Return objNtryDtlsCollection
            End Get
            Set
                objNtryDtlsCollection = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free-text additional entry information; a Nothing value omits the element.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property AddtlNtryInf() As String
            Get
                Return objAddtlNtryInf
            End Get
            Set
                objAddtlNtryInf = value
            End Set
        End Property
    End Class
End Namespace
