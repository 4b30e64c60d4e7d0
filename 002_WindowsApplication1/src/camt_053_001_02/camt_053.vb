' Maps part of the ISO 20022 camt.053.001.02 schema onto classes that System.Xml.Serialization can
' read and write, and XmlTypeAttribute binds each class to its schema type name and namespace. In
' every class, the public obj-prefixed fields carry the XmlElementAttribute mappings and are what
' the serializer actually reads and writes. The same-named properties are marked XmlIgnore and
' only wrap those fields for calling code. Getters of object-typed properties create an empty
' child on first read, so nested data can be filled by chaining property access. Optional
' value-type fields are paired with a Boolean ending in Specified, which the serializer checks to
' decide whether to emit the element; the property setters raise that flag, but assigning the
' field directly does not.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace camt_053_001_02

    ''' <summary>
    ''' Identifies a financial institution through several alternative elements: a BIC string, a
    ''' clearing-system membership, a name, a postal address and an other-scheme identifier. Nothing
    ''' in the class limits how many are filled, and every non-null field is written as its own
    ''' child element.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="FinancialInstitutionIdentification7", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class FinancialInstitutionIdentification7

        ''' <summary>
        ''' Plain string with no format or length check. Because IsNullable is False, a Nothing
        ''' value leaves the BIC element out entirely rather than writing an xsi:nil placeholder.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="BIC", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBIC As System.String

        ''' <summary>
        ''' Nested clearing-system membership object. It stays Nothing, and is therefore omitted
        ''' from output, until the ClrSysMmbId property is read or assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.ClearingSystemMemberIdentification2), ElementName:="ClrSysMmbId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objClrSysMmbId As WindowsApplication1.camt_053_001_02.ClearingSystemMemberIdentification2

        ''' <summary>
        ''' Institution name as text. It is omitted while Nothing; an empty string is still written,
        ''' as an empty Nm element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNm As System.String

        ''' <summary>
        ''' Postal address object. It is only written when non-null, which reading PstlAdr alone is
        ''' enough to cause.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.PostalAddress6), ElementName:="PstlAdr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPstlAdr As WindowsApplication1.camt_053_001_02.PostalAddress6

        ''' <summary>
        ''' Identifier under some other scheme, held as a separate object that is omitted while
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.GenericFinancialIdentification1), ElementName:="Othr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objOthr As WindowsApplication1.camt_053_001_02.GenericFinancialIdentification1

        ''' <summary>
        ''' Direct pass-through to objBIC, so whatever string is assigned is what gets serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BIC() As System.String
            Get
                Return Me.objBIC
            End Get
            Set(ByVal value As System.String)
                Me.objBIC = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ClrSysMmbId() As WindowsApplication1.camt_053_001_02.ClearingSystemMemberIdentification2
            Get
                ' Reading this property has a side effect. On a fresh instance it creates an empty
                ' ClearingSystemMemberIdentification2, after which serialization writes a
                ' ClrSysMmbId element even if nothing inside it was set. To test whether the
                ' element is present, check objClrSysMmbId instead.
                If Me.objClrSysMmbId Is Nothing Then Me.objClrSysMmbId = New WindowsApplication1.camt_053_001_02.ClearingSystemMemberIdentification2()
                Return Me.objClrSysMmbId
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.ClearingSystemMemberIdentification2)
                ' Assigning Nothing clears the child again, so the element is dropped from the
                ' next serialization.
                Me.objClrSysMmbId = value
            End Set
        End Property

        ''' <summary>
        ''' Pass-through to objNm with no trimming or validation.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Nm() As System.String
            Get
                Return Me.objNm
            End Get
            Set(ByVal value As System.String)
                Me.objNm = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PstlAdr() As WindowsApplication1.camt_053_001_02.PostalAddress6
            Get
                ' Same lazy creation as ClrSysMmbId: merely reading the address makes it appear in
                ' output as a PstlAdr element.
                If Me.objPstlAdr Is Nothing Then Me.objPstlAdr = New WindowsApplication1.camt_053_001_02.PostalAddress6()
                Return Me.objPstlAdr
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.PostalAddress6)
                Me.objPstlAdr = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Othr() As WindowsApplication1.camt_053_001_02.GenericFinancialIdentification1
            Get
                ' Lazily creates the other-identification object. A read for inspection therefore
                ' also adds an Othr element to later output.
                If Me.objOthr Is Nothing Then Me.objOthr = New WindowsApplication1.camt_053_001_02.GenericFinancialIdentification1()
                Return Me.objOthr
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.GenericFinancialIdentification1)
                Me.objOthr = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves every field Nothing, so a new instance serializes with no child elements. The
        ''' serializer also needs this public parameterless constructor to create instances when
        ''' reading XML.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Pairs a free-text price type with a currency amount. Both are reference types, so neither
    ''' needs a Specified flag, and each is omitted while Nothing.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryPrice2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryPrice2

        ''' <summary>
        ''' Price type kept as an unchecked string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As System.String

        ''' <summary>
        ''' Price amount object, written only once it is non-null.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount), ElementName:="Pric", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPric As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As System.String
            Get
                ' Returns the stored type string as is; it may be Nothing on a fresh instance.
                Return Me.objTp
            End Get
            Set(ByVal value As System.String)
                Me.objTp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Pric() As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' Creates an empty amount on first read, so code can set its members through Pric
                ' without a null check, at the cost of always emitting a Pric element afterwards.
                If Me.objPric Is Nothing Then Me.objPric = New WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount()
                Return Me.objPric
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount)
                Me.objPric = value
            End Set
        End Property

        ''' <summary>
        ''' All fields start as Nothing, so an unfilled instance produces an element with no
        ''' children.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Holds a document type either as a DocumentType5Code enumeration value or as a proprietary
    ''' string. The class does not keep the two exclusive: Cd is written whenever objCdSpecified is
    ''' True, and Prtry whenever it is non-null.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReferredDocumentType1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReferredDocumentType1Choice

        ''' <summary>
        ''' An enumeration field always holds a value, starting at the enum's zero value. Whether it
        ''' is emitted therefore depends only on objCdSpecified, not on the value itself.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As WindowsApplication1.camt_053_001_02.DocumentType5Code

        ''' <summary>
        ''' Follows the serializer's convention of pairing a member with a Boolean named after it
        ''' plus Specified. False omits Cd on write, and on read the serializer sets the flag True
        ''' when a Cd element was present. XmlIgnore keeps the flag itself out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As System.String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Cd() As WindowsApplication1.camt_053_001_02.DocumentType5Code
            Get
                ' Returns the field even when objCdSpecified is False, so callers cannot tell an
                ' unset code from the zero value without checking the flag.
                Return Me.objCd
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.DocumentType5Code)
                ' Assigning any value, including the zero value, marks the code as present.
                ' Nothing in this property clears the flag again; to drop Cd from output, set
                ' objCdSpecified to False directly.
                Me.objCd = value
                Me.objCdSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Prtry() As System.String
            Get
                ' Proprietary alternative to Cd, written whenever non-null regardless of the Cd
                ' flag.
                Return Me.objPrtry
            End Get
            Set(ByVal value As System.String)
                Me.objPrtry = value
            End Set
        End Property

        ''' <summary>
        ''' With no Specified flag raised and Prtry Nothing, a new instance writes an element with
        ''' no children.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Expresses when a balance becomes available, either as a number of days or as an actual date.
    ''' Each part is optional and is tracked separately.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashBalanceAvailabilityDate1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashBalanceAvailabilityDate1

        ''' <summary>
        ''' Number of days kept as text. No numeric parsing happens here, so a value such as "2" is
        ''' written verbatim, and non-digit text is not rejected.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="NbOfDays", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNbOfDays As System.String

        ''' <summary>
        ''' DataType date makes the serializer write only the calendar date in the xs:date form and
        ''' drop the time of day. A value read back from XML therefore has a midnight time.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ActlDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objActlDt As System.DateTime

        ''' <summary>
        ''' Controls emission of ActlDt. It stays False after construction, even though the
        ''' constructor fills the date.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objActlDtSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property NbOfDays() As System.String
            Get
                Return Me.objNbOfDays
            End Get
            Set(ByVal value As System.String)
                Me.objNbOfDays = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ActlDt() As System.DateTime
            Get
                ' Returns the raw stored value, which is the construction time if nothing was
                ' assigned.
                Return Me.objActlDt
            End Get
            Set(ByVal value As System.DateTime)
                ' Both ActlDt and ActlDtUtc write the same field and raise the same flag, so
                ' whichever setter runs last wins.
                Me.objActlDt = value
                Me.objActlDtSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Converts on the fly rather than storing a second value. The getter applies
        ''' ToUniversalTime to objActlDt: for a Local value at UTC+2, 00:30 reads back as 22:30 on
        ''' the previous day, so the date part here can differ from the one ActlDt serializes.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ActlDtUtc() As Date
            Get
                Return Me.objActlDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' ToLocalTime leaves a Local value unchanged and treats a Utc or Unspecified value
                ' as UTC, converting it. The stored field therefore ends up in local time, and the
                ' flag is raised just as in ActlDt.
                Me.objActlDt = value.ToLocalTime
                Me.objActlDtSpecified = True
            End Set
        End Property

        Public Sub New()
            ' Seeds the date with the current local time instead of the DateTime default. Because
            ' objActlDtSpecified is still False, this value is not serialized until ActlDt or
            ' ActlDtUtc is assigned.
            objActlDt = Date.Now
        End Sub

    End Class

    ''' <summary>
    ''' Describes one portion of a balance by its availability date, its amount and its credit or
    ''' debit direction.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashBalanceAvailability2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashBalanceAvailability2

        ''' <summary>
        ''' Availability date object, omitted while Nothing. Its own ActlDt has a separate Specified
        ''' flag inside it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.CashBalanceAvailabilityDate1), ElementName:="Dt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDt As WindowsApplication1.camt_053_001_02.CashBalanceAvailabilityDate1

        ''' <summary>
        ''' Amount object, omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAmt As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' Direction as a CreditDebitCode enumeration. Like other value-type fields here, it relies
        ''' on objCdtDbtIndSpecified to appear in output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtInd As WindowsApplication1.camt_053_001_02.CreditDebitCode

        ''' <summary>
        ''' Only the CdtDbtInd setter or the serializer's reading of a CdtDbtInd element turns this
        ''' True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtIndSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Dt() As WindowsApplication1.camt_053_001_02.CashBalanceAvailabilityDate1
            Get
                ' First read creates a CashBalanceAvailabilityDate1, whose constructor stamps the
                ' current time. That time stays unserialized until its own ActlDt is assigned, but
                ' a Dt element is still written.
                If Me.objDt Is Nothing Then Me.objDt = New WindowsApplication1.camt_053_001_02.CashBalanceAvailabilityDate1()
                Return Me.objDt
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.CashBalanceAvailabilityDate1)
                Me.objDt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Amt() As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' Lazy creation, as with the other object members, so a read alone makes Amt
                ' appear in output.
                If Me.objAmt Is Nothing Then Me.objAmt = New WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount()
                Return Me.objAmt
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount)
                Me.objAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtDbtInd() As WindowsApplication1.camt_053_001_02.CreditDebitCode
            Get
                Return Me.objCdtDbtInd
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.CreditDebitCode)
                ' Setting the direction raises the flag, so the element is written from then on,
                ' even if the value set is the enum's zero value.
                Me.objCdtDbtInd = value
                Me.objCdtDbtIndSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Leaves all parts unset: both objects Nothing and the direction flag False.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Date range whose start and end are each optional, with separate Specified flags. A period
    ''' with only FrDt assigned writes just FrDt. No check keeps FrDt on or before ToDt.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DatePeriodDetails", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class DatePeriodDetails

        ''' <summary>
        ''' Start date. DataType date serializes only its date part.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="FrDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFrDt As System.DateTime

        ''' <summary>
        ''' False until FrDt or FrDtUtc is assigned, or until the serializer reads an FrDt element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFrDtSpecified As Boolean

        ''' <summary>
        ''' End date, serialized as a date only, like FrDt.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ToDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objToDt As System.DateTime

        ''' <summary>
        ''' Independent of objFrDtSpecified, so either end can be written alone.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objToDtSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property FrDt() As System.DateTime
            Get
                ' Returns the stored value even when unset; check objFrDtSpecified to tell an
                ' assigned date from the constructor default.
                Return Me.objFrDt
            End Get
            Set(ByVal value As System.DateTime)
                ' Storing and flagging happen together, so there is no way through the property to
                ' assign a date that stays unserialized.
                Me.objFrDt = value
                Me.objFrDtSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' UTC view of the same field. Reading applies ToUniversalTime, and writing applies
        ''' ToLocalTime before storing, so a Utc input of 22:30 at UTC+2 is stored as 00:30 the next
        ''' day.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property FrDtUtc() As Date
            Get
                Return Me.objFrDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' An Unspecified-kind input is treated as UTC here, so it is shifted by the local
                ' offset before being stored.
                Me.objFrDt = value.ToLocalTime
                Me.objFrDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ToDt() As System.DateTime
            Get
                ' Raw stored end value, which may be the construction time if it was never
                ' assigned.
                Return Me.objToDt
            End Get
            Set(ByVal value As System.DateTime)
                ' Raises objToDtSpecified, so the end date is written from now on.
                Me.objToDt = value
                Me.objToDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ToDtUtc() As Date
            Get
                ' Converts the stored end date to UTC on each read; nothing is cached.
                Return Me.objToDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' Same local-time conversion and flagging as FrDtUtc, applied to the end date.
                Me.objToDt = value.ToLocalTime
                Me.objToDtSpecified = True
            End Set
        End Property

        Public Sub New()
            ' Both ends start at the current local time, and neither Specified flag is set, so a
            ' fresh instance writes no dates. Reading FrDt or ToDt before assigning them returns
            ' today with the current time of day, not midnight.
            objFrDt = Date.Now
            objToDt = Date.Now
        End Sub

    End Class

    ''' <summary>
    ''' Labels a date with a free-text type. The date itself lives in a DateAndDateTimeChoice
    ''' object.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryDate2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryDate2

        ''' <summary>
        ''' Free-text type label, omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As System.String

        ''' <summary>
        ''' Date holder object, written only once non-null.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.DateAndDateTimeChoice), ElementName:="Dt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDt As WindowsApplication1.camt_053_001_02.DateAndDateTimeChoice

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As System.String
            Get
                ' Unvalidated pass-through of the type string.
                Return Me.objTp
            End Get
            Set(ByVal value As System.String)
                Me.objTp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Dt() As WindowsApplication1.camt_053_001_02.DateAndDateTimeChoice
            Get
                ' Creates the DateAndDateTimeChoice on first read, which also makes a Dt element
                ' appear in later output.
                If Me.objDt Is Nothing Then Me.objDt = New WindowsApplication1.camt_053_001_02.DateAndDateTimeChoice()
                Return Me.objDt
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.DateAndDateTimeChoice)
                Me.objDt = value
            End Set
        End Property

        ''' <summary>
        ''' Both members start as Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Unlike the enumeration-based choice types in this namespace, Cd here is a plain string, so
    ''' no Specified flag is needed. Cd and Prtry are each omitted while Nothing, and both are
    ''' written if both are set.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReportingSource1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReportingSource1Choice

        ''' <summary>
        ''' Code kept as a string. Any text is accepted and written as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As System.String

        ''' <summary>
        ''' Proprietary alternative to Cd.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As System.String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Cd() As System.String
            Get
                ' Returns Nothing until a code is assigned.
                Return Me.objCd
            End Get
            Set(ByVal value As System.String)
                Me.objCd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Prtry() As System.String
            Get
                ' Returns Nothing until a proprietary value is assigned.
                Return Me.objPrtry
            End Get
            Set(ByVal value As System.String)
                Me.objPrtry = value
            End Set
        End Property

        ''' <summary>
        ''' A fresh instance has neither alternative set and writes no children.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' One adjustment to a document amount: the amount, its credit or debit direction, a reason
    ''' string and free text. Instances are gathered in a DocumentAdjustment1Collection under
    ''' RemittanceAmount1.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DocumentAdjustment1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class DocumentAdjustment1

        ''' <summary>
        ''' Adjustment amount object, omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAmt As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' Direction enumeration. It is written only when objCdtDbtIndSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtInd As WindowsApplication1.camt_053_001_02.CreditDebitCode

        ''' <summary>
        ''' Raised by the CdtDbtInd setter or by the serializer when it reads a CdtDbtInd element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtIndSpecified As Boolean

        ''' <summary>
        ''' Reason kept as unchecked text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRsn As System.String

        ''' <summary>
        ''' Free-text additional information, omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AddtlInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAddtlInf As System.String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Amt() As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' Lazily creates the amount, so reading Amt is enough to make an Amt element
                ' appear.
                If Me.objAmt Is Nothing Then Me.objAmt = New WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount()
                Return Me.objAmt
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount)
                Me.objAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtDbtInd() As WindowsApplication1.camt_053_001_02.CreditDebitCode
            Get
                Return Me.objCdtDbtInd
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.CreditDebitCode)
                ' Any assignment marks the direction as present, including the enum's zero value.
                Me.objCdtDbtInd = value
                Me.objCdtDbtIndSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Rsn() As System.String
            Get
                ' Pass-through with no validation.
                Return Me.objRsn
            End Get
            Set(ByVal value As System.String)
                Me.objRsn = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AddtlInf() As System.String
            Get
                ' Pass-through with no length limit enforced here.
                Return Me.objAddtlInf
            End Get
            Set(ByVal value As System.String)
                Me.objAddtlInf = value
            End Set
        End Property

        ''' <summary>
        ''' A fresh adjustment has no amount, no direction flag and no text.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Organisation identifier string, with an optional scheme name object and an optional issuer
    ''' string.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericOrganisationIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class GenericOrganisationIdentification1

        ''' <summary>
        ''' Identifier text, written verbatim when non-null.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objId As System.String

        ''' <summary>
        ''' Scheme name choice object, omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.OrganisationIdentificationSchemeName1Choice), ElementName:="SchmeNm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSchmeNm As WindowsApplication1.camt_053_001_02.OrganisationIdentificationSchemeName1Choice

        ''' <summary>
        ''' Issuer text, omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objIssr As System.String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Id() As System.String
            Get
                Return Me.objId
            End Get
            Set(ByVal value As System.String)
                Me.objId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SchmeNm() As WindowsApplication1.camt_053_001_02.OrganisationIdentificationSchemeName1Choice
            Get
                ' Creates the scheme name object on first read, so even a read for inspection adds
                ' a SchmeNm element to output.
                If Me.objSchmeNm Is Nothing Then Me.objSchmeNm = New WindowsApplication1.camt_053_001_02.OrganisationIdentificationSchemeName1Choice()
                Return Me.objSchmeNm
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.OrganisationIdentificationSchemeName1Choice)
                Me.objSchmeNm = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Issr() As System.String
            Get
                Return Me.objIssr
            End Get
            Set(ByVal value As System.String)
                Me.objIssr = value
            End Set
        End Property

        ''' <summary>
        ''' All three members start as Nothing, so a fresh instance writes no children.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Groups the amounts of a remittance: due payable, discount applied, credit note, tax, any
    ''' number of adjustments, and the remitted amount. Every member is a reference type and is
    ''' omitted while Nothing; the adjustments are the only repeating member.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="RemittanceAmount1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class RemittanceAmount1

        ''' <summary>
        ''' Each amount field below follows the same rule: it is written only once non-null, and its
        ''' property getter makes it non-null.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount), ElementName:="DuePyblAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDuePyblAmt As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount), ElementName:="DscntApldAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDscntApldAmt As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount), ElementName:="CdtNoteAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtNoteAmt As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount), ElementName:="TaxAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTaxAmt As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' This collection is mapped with XmlElement rather than XmlArray, so its items are written
        ''' as sibling AdjstmntAmtAndRsn elements directly inside this element, with no wrapper, and
        ''' Type names DocumentAdjustment1 as the item class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.DocumentAdjustment1), ElementName:="AdjstmntAmtAndRsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAdjstmntAmtAndRsnCollection As WindowsApplication1.camt_053_001_02.DocumentAdjustment1Collection

        <System.Xml.Serialization.XmlElementAttribute([Type]:=GetType(WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount), ElementName:="RmtdAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRmtdAmt As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DuePyblAmt() As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' First read creates an empty amount, so reading DuePyblAmt just to check it also
                ' makes the element appear in output.
                If Me.objDuePyblAmt Is Nothing Then Me.objDuePyblAmt = New WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount()
                Return Me.objDuePyblAmt
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount)
                Me.objDuePyblAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DscntApldAmt() As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' Same lazy creation for the discount amount.
                If Me.objDscntApldAmt Is Nothing Then Me.objDscntApldAmt = New WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount()
                Return Me.objDscntApldAmt
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount)
                Me.objDscntApldAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtNoteAmt() As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' Same lazy creation for the credit note amount.
                If Me.objCdtNoteAmt Is Nothing Then Me.objCdtNoteAmt = New WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount()
                Return Me.objCdtNoteAmt
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount)
                Me.objCdtNoteAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TaxAmt() As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' Same lazy creation for the tax amount.
                If Me.objTaxAmt Is Nothing Then Me.objTaxAmt = New WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount()
                Return Me.objTaxAmt
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount)
                Me.objTaxAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AdjstmntAmtAndRsnCollection() As WindowsApplication1.camt_053_001_02.DocumentAdjustment1Collection
            Get
                ' Creates an empty collection on first read, so callers can add adjustments
                ' without a null check. An empty collection writes no AdjstmntAmtAndRsn elements,
                ' so this lazy creation adds nothing to output.
                If Me.objAdjstmntAmtAndRsnCollection Is Nothing Then Me.objAdjstmntAmtAndRsnCollection = New WindowsApplication1.camt_053_001_02.DocumentAdjustment1Collection()
                Return Me.objAdjstmntAmtAndRsnCollection
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.DocumentAdjustment1Collection)
                Me.objAdjstmntAmtAndRsnCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RmtdAmt() As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount
            Get
                ' Same lazy creation for the remitted amount.
                If Me.objRmtdAmt Is Nothing Then Me.objRmtdAmt = New WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount()
                Return Me.objRmtdAmt
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.ActiveOrHistoricCurrencyAndAmount)
                Me.objRmtdAmt = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves every amount and the collection Nothing, so the collection exists only once
        ''' AdjstmntAmtAndRsnCollection is read or assigned.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Balance type given either as a BalanceType12Code enumeration value or as a proprietary
    ''' string. The Cd and Specified mechanics are the same as in ReferredDocumentType1Choice.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="BalanceType5Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class BalanceType5Choice

        ''' <summary>
        ''' Enumeration value that starts at the enum's zero value. It is emitted only when
        ''' objCdSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As WindowsApplication1.camt_053_001_02.BalanceType12Code

        ''' <summary>
        ''' Flag the serializer pairs with objCdSpecified's base member objCd. It is set by the Cd
        ''' setter or when a Cd element is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As System.String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Cd() As WindowsApplication1.camt_053_001_02.BalanceType12Code
            Get
                ' Returns the code whether or not it has been marked present.
                Return Me.objCd
            End Get
            Set(ByVal value As WindowsApplication1.camt_053_001_02.BalanceType12Code)
                ' Assigning a code marks it present. Clearing it again requires setting
                ' objCdSpecified to False, since nothing here does so.
                Me.objCd = value
                Me.objCdSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Prtry() As System.String
            Get
                ' Proprietary balance type, written whenever non-null, even alongside a flagged
                ' Cd.
                Return Me.objPrtry
            End Get
            Set(ByVal value As System.String)
                Me.objPrtry = value
            End Set
        End Property

        ''' <summary>
        ''' A fresh instance has no code flagged and no proprietary text, so it writes an element
        ''' with no children.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

End Namespace
