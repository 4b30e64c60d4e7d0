' Maps part of an XML message schema onto plain classes for System.Xml.Serialization, using the
' namespace urn:iso:std:iso:20022:tech:xsd:camt.053.001.02. In each class, the public obj-prefixed
' fields carry the XmlElement attributes and are what the serializer reads and writes. The
' same-named properties are XmlIgnore wrappers for code to use. Value-type fields are paired with
' a Specified flag that only the property setters raise. Reference-type getters create an empty
' object on first read. The ArrayList-derived collection classes give typed Item, Add, Insert and
' Remove members over the untyped base list.
Imports System.Xml.Serialization

Namespace camt_053_001_02

    ''' <summary>
    ''' Holds one end of an amount range, with a flag for whether that end is included. Both values
    ''' are value types, so neither can be Nothing, and each relies on its Specified flag to be left
    ''' out of the XML.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="AmountRangeBoundary1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountRangeBoundary1
        ''' <summary>
        ''' Decimal defaults to 0, which cannot be told apart from "not set". XmlSerializer writes
        ''' BdryAmt only when objBdryAmtSpecified is True. On reading, it sets that flag when the
        ''' element is present.
        ''' </summary>
        <XmlElement(ElementName:="BdryAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBdryAmt As System.Decimal 'Boundary Amount
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML itself. The serializer still pairs it with
        ''' objBdryAmt because the name is exactly the field name plus "Specified". Renaming either
        ''' member breaks that pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBdryAmtSpecified As Boolean

        ''' <summary>
        ''' Here False is a meaningful value, so only objInclSpecified distinguishes an explicit
        ''' Incl of False from an absent element.
        ''' </summary>
        <XmlElement(ElementName:="Incl", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objIncl As System.Boolean 'Included
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objInclSpecified As Boolean

        ''' <summary>
        ''' The property is XmlIgnore so the value is not written twice. The serializer works
        ''' through the obj fields, and the property exists for code.
        ''' </summary>
        <XmlIgnore()> _
        Public Property BdryAmt() As System.Decimal
            Get
                BdryAmt = Me.objBdryAmt
            End Get
            Set(ByVal Value As System.Decimal)
                Me.objBdryAmt = Value
                ' Raising the flag here is what makes a value assigned through the property appear
                ' in the output. Writing objBdryAmt directly leaves the flag False, and the
                ' element is then dropped.
                Me.objBdryAmtSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Incl() As System.Boolean
            Get
                Incl = Me.objIncl
            End Get
            Set(ByVal Value As System.Boolean)
                Me.objIncl = Value
                ' Same rule as BdryAmt. For example, Incl = False sets objIncl to False and
                ' objInclSpecified to True, so <Incl>false</Incl> is written rather than nothing.
                Me.objInclSpecified = True
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of TransactionQuantities1Choice items built on ArrayList. The shadowing members
    ''' give compile-time typing, but code holding it as an ArrayList can still add any object.
    ''' </summary>
    <Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TransactionQuantities1ChoiceCollection
        Inherits ArrayList
        Default Public Shadows Property Item(ByVal index As Integer) As TransactionQuantities1Choice
            Get
                ' CType throws InvalidCastException if the slot holds an object of another type
                ' added through the base list. A Nothing entry comes back as Nothing.
                Item = CType(MyBase.Item(index), TransactionQuantities1Choice)
            End Get
            Set(ByVal Value As TransactionQuantities1Choice)
                MyBase.Item(index) = Value
            End Set
        End Property
        ''' <summary>
        ''' Returns the same instance it was given so a caller can add and keep using it in one
        ''' expression. Nothing is accepted and stored as a Nothing entry.
        ''' </summary>
        Public Function Add(ByVal obj As TransactionQuantities1Choice) As TransactionQuantities1Choice
            MyBase.Add(obj)
            Return obj
        End Function
        ''' <summary>
        ''' Creates a blank item, appends it, and returns it so the caller fills it in place. The
        ''' list holds the reference, so later edits show up when serialized.
        ''' </summary>
        Public Function Add() As TransactionQuantities1Choice
            Return Add(New TransactionQuantities1Choice)
        End Function
        ''' <summary>
        ''' ArrayList.Insert accepts indexes from 0 to Count inclusive. Inserting at Count appends,
        ''' and any other index throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As TransactionQuantities1Choice)
            MyBase.Insert(index, obj)
        End Sub
        ''' <summary>
        ''' ArrayList.Remove removes only the first entry that Equals obj. If there is no match it
        ''' does nothing rather than throwing.
        ''' </summary>
        Public Sub Remove(ByVal obj As TransactionQuantities1Choice)
            MyBase.Remove(obj)
        End Sub
    End Class

    ''' <summary>
    ''' A choice between a code and a proprietary text. Both are strings, so there are no Specified
    ''' flags, and an element is written only when its field is not Nothing.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="BalanceSubType1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class BalanceSubType1Choice
        ''' <summary>
        ''' With IsNullable False, a Nothing string is omitted rather than written as xsi:nil.
        ''' Leaving the unused branch as Nothing therefore yields a single Cd or Prtry element.
        ''' </summary>
        <XmlElement(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As String 'Code

        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As String 'Proprietary

        <XmlIgnore()> _
        Public Property Cd() As String
            Get
                Cd = Me.objCd
            End Get
            Set(ByVal Value As String)
                Me.objCd = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Prtry() As String
            Get
                Prtry = Me.objPrtry
            End Get
            Set(ByVal Value As String)
                Me.objPrtry = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' String list with the same typed wrappers as the other collections. There is no parameterless
    ''' Add, since a blank string item would have to be given explicitly.
    ''' </summary>
    <Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class UstrdCollection
        Inherits ArrayList
        Default Public Shadows Property Item(ByVal index As Integer) As String
            Get
                ' For String, VB's CType does a runtime conversion instead of a plain cast. A
                ' non-string item placed through the base list comes back as its text form instead
                ' of throwing, and Nothing stays Nothing.
                Item = CType(MyBase.Item(index), String)
            End Get
            Set(ByVal Value As String)
                MyBase.Item(index) = Value
            End Set
        End Property
        Public Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function
        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub
    End Class

    ''' <summary>
    ''' Identifies a security either by an ISIN string or by a nested
    ''' AlternateSecurityIdentification2 object.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="SecurityIdentification4Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class SecurityIdentification4Choice
        <XmlElement(ElementName:="ISIN", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objISIN As String 'ISIN

        ''' <summary>
        ''' Type:=GetType(...) fixes the element type the serializer expects for Prtry. An
        ''' object-typed field left at Nothing is not written.
        ''' </summary>
        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(AlternateSecurityIdentification2), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As AlternateSecurityIdentification2 'Proprietary

        <XmlIgnore()> _
        Public Property ISIN() As String
            Get
                ISIN = Me.objISIN
            End Get
            Set(ByVal Value As String)
                Me.objISIN = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Prtry() As AlternateSecurityIdentification2
            Get
                ' Reading Prtry creates an empty AlternateSecurityIdentification2, and from then
                ' on the serializer writes a Prtry element. Code that only wants to test for
                ' presence should check objPrtry Is Nothing instead of reading the property.
                If objPrtry Is Nothing Then objPrtry = New AlternateSecurityIdentification2
                Prtry = Me.objPrtry
            End Get
            Set(ByVal Value As AlternateSecurityIdentification2)
                Me.objPrtry = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same two-string choice layout as BalanceSubType1Choice: set one of Cd or Prtry and leave the
    ''' other Nothing.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="TechnicalInputChannel1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TechnicalInputChannel1Choice
        <XmlElement(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As String 'Code

        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As String 'Proprietary

        <XmlIgnore()> _
        Public Property Cd() As String
            Get
                Cd = Me.objCd
            End Get
            Set(ByVal Value As String)
                Me.objCd = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Prtry() As String
            Get
                Prtry = Me.objPrtry
            End Get
            Set(ByVal Value As String)
                Me.objPrtry = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Groups tax details: creditor and debtor parties, text fields, two currency amounts, a date,
    ''' a sequence number and a repeating list of tax records. Object fields are omitted while
    ''' Nothing, and the date and number depend on their Specified flags.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="TaxInformation3", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxInformation3
        ''' <summary>
        ''' Cdtr and Dbtr use different party types, TaxParty1 and TaxParty2. Each is written only
        ''' once its field is non-Nothing, which includes after a first read of the lazy property.
        ''' </summary>
        <XmlElement(ElementName:="Cdtr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(TaxParty1), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtr As TaxParty1 'Creditor

        <XmlElement(ElementName:="Dbtr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(TaxParty2), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDbtr As TaxParty2 'Debtor

        <XmlElement(ElementName:="AdmstnZn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAdmstnZn As String 'Administration Zone

        <XmlElement(ElementName:="RefNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRefNb As String 'Reference Number

        <XmlElement(ElementName:="Mtd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objMtd As String 'Method

        ''' <summary>
        ''' Both amount fields share the ActiveOrHistoricCurrencyAndAmount type but map to different
        ''' element names, TtlTaxblBaseAmt and TtlTaxAmt.
        ''' </summary>
        <XmlElement(ElementName:="TtlTaxblBaseAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(ActiveOrHistoricCurrencyAndAmount), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTtlTaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount 'Total Taxable Base Amount

        <XmlElement(ElementName:="TtlTaxAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(ActiveOrHistoricCurrencyAndAmount), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTtlTaxAmt As ActiveOrHistoricCurrencyAndAmount 'Total Tax Amount

        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar date, as yyyy-MM-dd. Any
        ''' time of day in objDt is lost, and a value read back has a time of 00:00.
        ''' </summary>
        <XmlElement(ElementName:="Dt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDt As System.DateTime 'Date
        ''' <summary>
        ''' Although the constructor fills objDt with the current time, this flag starts False. Dt
        ''' is written only after it is set through Dt or DtUtc, or by raising this flag directly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDtSpecified As Boolean

        ''' <summary>
        ''' Sequence number held as Decimal and written only when objSeqNbSpecified is True. A SeqNb
        ''' of 0 set through the property is still written, because the flag is raised.
        ''' </summary>
        <XmlElement(ElementName:="SeqNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSeqNb As System.Decimal 'Sequence Number
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSeqNbSpecified As Boolean

        ''' <summary>
        ''' XmlElement on a collection field writes each TaxRecord1 as its own Rcrd element directly
        ''' under the parent, with no wrapping element. An empty or Nothing collection produces no
        ''' Rcrd elements.
        ''' </summary>
        <XmlElement(ElementName:="Rcrd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(TaxRecord1), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRcrdCollection As TaxRecord1Collection 'Record Collection

        <XmlIgnore()> _
        Public Property Cdtr() As TaxParty1
            Get
                ' Lazily creates the party on first read, so reading Cdtr.anything makes a Cdtr
                ' element appear in the next serialization.
                If objCdtr Is Nothing Then objCdtr = New TaxParty1
                Cdtr = Me.objCdtr
            End Get
            Set(ByVal Value As TaxParty1)
                Me.objCdtr = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Dbtr() As TaxParty2
            Get
                ' Same lazy creation as Cdtr, using TaxParty2.
                If objDbtr Is Nothing Then objDbtr = New TaxParty2
                Dbtr = Me.objDbtr
            End Get
            Set(ByVal Value As TaxParty2)
                Me.objDbtr = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property AdmstnZn() As String
            Get
                AdmstnZn = Me.objAdmstnZn
            End Get
            Set(ByVal Value As String)
                Me.objAdmstnZn = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property RefNb() As String
            Get
                RefNb = Me.objRefNb
            End Get
            Set(ByVal Value As String)
                Me.objRefNb = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Mtd() As String
            Get
                Mtd = Me.objMtd
            End Get
            Set(ByVal Value As String)
                Me.objMtd = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property TtlTaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' Getter auto-creates the amount object. After one read, TtlTaxblBaseAmt is
                ' emitted even if nothing was filled in.
                If objTtlTaxblBaseAmt Is Nothing Then objTtlTaxblBaseAmt = New ActiveOrHistoricCurrencyAndAmount
                TtlTaxblBaseAmt = Me.objTtlTaxblBaseAmt
            End Get
            Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
                Me.objTtlTaxblBaseAmt = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property TtlTaxAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' Same on-read creation as TtlTaxblBaseAmt, applied to the total tax amount.
                If objTtlTaxAmt Is Nothing Then objTtlTaxAmt = New ActiveOrHistoricCurrencyAndAmount
                TtlTaxAmt = Me.objTtlTaxAmt
            End Get
            Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
                Me.objTtlTaxAmt = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Dt() As System.DateTime
            Get
                Dt = Me.objDt
            End Get
            Set(ByVal Value As System.DateTime)
                Me.objDt = Value
                ' Marks the date for output. This is the only way, besides the DtUtc setter or
                ' setting objDtSpecified directly, to get a Dt element written.
                Me.objDtSpecified = True
            End Set
        End Property
        ''' <summary>
        ''' Another view of the same objDt field, converted between local time and UTC on each
        ''' access. It has no storage of its own.
        ''' </summary>
        <XmlIgnore()> _
        Public Property DtUtc() As System.DateTime
            Get
                ' Converts on every read. On a machine at UTC+2, a stored local 12:00 reads back
                ' as 10:00 UTC; a DateTime of Kind Utc is returned unchanged.
                DtUtc = Me.objDt.ToUniversalTime
            End Get
            Set(ByVal Value As System.DateTime)
                ' Stores the local equivalent and raises the Specified flag. On a UTC+2 machine,
                ' assigning 10:00 of Kind Utc stores 12:00 local. Because the XML keeps only the
                ' date, the shift can change the written day near midnight.
                Me.objDt = Value.ToLocalTime
                Me.objDtSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property SeqNb() As System.Decimal
            Get
                SeqNb = Me.objSeqNb
            End Get
            Set(ByVal Value As System.Decimal)
                Me.objSeqNb = Value
                Me.objSeqNbSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property RcrdCollection() As TaxRecord1Collection
            Get
                ' Creates an empty TaxRecord1Collection on first read, so callers can Add records
                ' without a null check. An empty list still writes nothing.
                If objRcrdCollection Is Nothing Then objRcrdCollection = New TaxRecord1Collection
                RcrdCollection = Me.objRcrdCollection
            End Get
            Set(ByVal Value As TaxRecord1Collection)
                Me.objRcrdCollection = Value
            End Set
        End Property

        ''' <summary>
        ''' The constructor seeds objDt with the current local time, so Dt reads as "now" before
        ''' anything is assigned. It does not mark the date as specified.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' Because objDtSpecified is not set here, a freshly built instance serializes without
            ' a Dt element despite having a date value.
            Me.objDt = System.DateTime.Now
        End Sub
    End Class

    ''' <summary>
    ''' Typed ArrayList of TotalsPerBankTransactionCode2 with the same Add, Insert and Remove
    ''' behavior as the other collections in this namespace.
    ''' </summary>
    <Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TotalsPerBankTransactionCode2Collection
        Inherits ArrayList
        Default Public Shadows Property Item(ByVal index As Integer) As TotalsPerBankTransactionCode2
            Get
                Item = CType(MyBase.Item(index), TotalsPerBankTransactionCode2)
            End Get
            Set(ByVal Value As TotalsPerBankTransactionCode2)
                MyBase.Item(index) = Value
            End Set
        End Property
        Public Function Add(ByVal obj As TotalsPerBankTransactionCode2) As TotalsPerBankTransactionCode2
            MyBase.Add(obj)
            Return obj
        End Function
        Public Function Add() As TotalsPerBankTransactionCode2
            ' Appends a new blank TotalsPerBankTransactionCode2 and hands it back for filling in.
            Return Add(New TotalsPerBankTransactionCode2)
        End Function
        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As TotalsPerBankTransactionCode2)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As TotalsPerBankTransactionCode2)
            MyBase.Remove(obj)
        End Sub
    End Class

    ''' <summary>
    ''' Page information for a paged message: a page number and a flag marking the final page.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="Pagination", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class Pagination
        ''' <summary>
        ''' The page number is held and written as a string, not a number. Whatever text is assigned
        ''' is emitted as-is, and Nothing omits the element.
        ''' </summary>
        <XmlElement(ElementName:="PgNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPgNb As System.String 'Page Number

        ''' <summary>
        ''' A Boolean defaults to False. Without objLastPgIndSpecified, "not the last page" and "not
        ''' stated" would serialize identically, because both would be left out.
        ''' </summary>
        <XmlElement(ElementName:="LastPgInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objLastPgInd As System.Boolean 'Last Page Indicator
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objLastPgIndSpecified As Boolean

        <XmlIgnore()> _
        Public Property PgNb() As System.String
            Get
                PgNb = Me.objPgNb
            End Get
            Set(ByVal Value As System.String)
                Me.objPgNb = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property LastPgInd() As System.Boolean
            Get
                LastPgInd = Me.objLastPgInd
            End Get
            Set(ByVal Value As System.Boolean)
                Me.objLastPgInd = Value
                ' Setting LastPgInd to either True or False raises the flag, so an explicit False
                ' is written as <LastPgInd>false</LastPgInd>.
                Me.objLastPgIndSpecified = True
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed ArrayList of EntryTransaction2. Add() appends a new empty transaction and returns it
    ''' for filling in.
    ''' </summary>
    <Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class EntryTransaction2Collection
        Inherits ArrayList
        Default Public Shadows Property Item(ByVal index As Integer) As EntryTransaction2
            Get
                Item = CType(MyBase.Item(index), EntryTransaction2)
            End Get
            Set(ByVal Value As EntryTransaction2)
                MyBase.Item(index) = Value
            End Set
        End Property
        Public Function Add(ByVal obj As EntryTransaction2) As EntryTransaction2
            MyBase.Add(obj)
            Return obj
        End Function
        Public Function Add() As EntryTransaction2
            Return Add(New EntryTransaction2)
        End Function
        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As EntryTransaction2)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As EntryTransaction2)
            MyBase.Remove(obj)
        End Sub
    End Class

    ''' <summary>
    ''' Typed ArrayList of GenericOrganisationIdentification1, following the same Add, Insert and
    ''' Remove rules as the other collections here.
    ''' </summary>
    <Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class GenericOrganisationIdentification1Collection
        Inherits ArrayList
        Default Public Shadows Property Item(ByVal index As Integer) As GenericOrganisationIdentification1
            Get
                Item = CType(MyBase.Item(index), GenericOrganisationIdentification1)
            End Get
            Set(ByVal Value As GenericOrganisationIdentification1)
                MyBase.Item(index) = Value
            End Set
        End Property
        Public Function Add(ByVal obj As GenericOrganisationIdentification1) As GenericOrganisationIdentification1
            MyBase.Add(obj)
            Return obj
        End Function
        Public Function Add() As GenericOrganisationIdentification1
            Return Add(New GenericOrganisationIdentification1)
        End Function
        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As GenericOrganisationIdentification1)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As GenericOrganisationIdentification1)
            MyBase.Remove(obj)
        End Sub
    End Class

    ''' <summary>
    ''' Typed ArrayList of RemittanceLocation2. Items keep insertion order, which is the order the
    ''' serializer writes them.
    ''' </summary>
    <Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class RemittanceLocation2Collection
        Inherits ArrayList
        Default Public Shadows Property Item(ByVal index As Integer) As RemittanceLocation2
            Get
                Item = CType(MyBase.Item(index), RemittanceLocation2)
            End Get
            Set(ByVal Value As RemittanceLocation2)
                MyBase.Item(index) = Value
            End Set
        End Property
        Public Function Add(ByVal obj As RemittanceLocation2) As RemittanceLocation2
            MyBase.Add(obj)
            Return obj
        End Function
        Public Function Add() As RemittanceLocation2
            Return Add(New RemittanceLocation2)
        End Function
        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As RemittanceLocation2)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As RemittanceLocation2)
            MyBase.Remove(obj)
        End Sub
    End Class

    ''' <summary>
    ''' Two-string choice for a financial identification scheme. Only non-Nothing fields are
    ''' written, so assigning just one of Cd or Prtry yields one element.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="FinancialIdentificationSchemeName1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class FinancialIdentificationSchemeName1Choice
        <XmlElement(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As String 'Code

        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As String 'Proprietary

        <XmlIgnore()> _
        Public Property Cd() As String
            Get
                Cd = Me.objCd
            End Get
            Set(ByVal Value As String)
                Me.objCd = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Prtry() As String
            Get
                Prtry = Me.objPrtry
            End Get
            Set(ByVal Value As String)
                Me.objPrtry = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same two-string choice layout for a person identification scheme. Both fields left Nothing
    ''' produce an empty element when the enclosing object is serialized.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="PersonIdentificationSchemeName1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class PersonIdentificationSchemeName1Choice
        <XmlElement(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As String 'Code

        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As String 'Proprietary

        <XmlIgnore()> _
        Public Property Cd() As String
            Get
                Cd = Me.objCd
            End Get
            Set(ByVal Value As String)
                Me.objCd = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Prtry() As String
            Get
                Prtry = Me.objPrtry
            End Get
            Set(ByVal Value As String)
                Me.objPrtry = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed ArrayList of CashBalanceAvailability2, with a parameterless Add that creates, appends
    ''' and returns a new entry.
    ''' </summary>
    <Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashBalanceAvailability2Collection
        Inherits ArrayList
        Default Public Shadows Property Item(ByVal index As Integer) As CashBalanceAvailability2
            Get
                Item = CType(MyBase.Item(index), CashBalanceAvailability2)
            End Get
            Set(ByVal Value As CashBalanceAvailability2)
                MyBase.Item(index) = Value
            End Set
        End Property
        Public Function Add(ByVal obj As CashBalanceAvailability2) As CashBalanceAvailability2
            MyBase.Add(obj)
            Return obj
        End Function
        Public Function Add() As CashBalanceAvailability2
            Return Add(New CashBalanceAvailability2)
        End Function
        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As CashBalanceAvailability2)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As CashBalanceAvailability2)
            MyBase.Remove(obj)
        End Sub
    End Class

    ''' <summary>
    ''' A name with an optional postal address. The name string is omitted when Nothing, and the
    ''' address is omitted until its field is non-Nothing.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="NameAndAddress10", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class NameAndAddress10
        <XmlElement(ElementName:="Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNm As String 'Name

        <XmlElement(ElementName:="Adr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(PostalAddress6), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAdr As PostalAddress6 'Address

        <XmlIgnore()> _
        Public Property Nm() As String
            Get
                Nm = Me.objNm
            End Get
            Set(ByVal Value As String)
                Me.objNm = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Adr() As PostalAddress6
            Get
                ' Reading Adr creates an empty PostalAddress6 that will then be serialized. Test
                ' objAdr directly if the address should stay absent.
                If objAdr Is Nothing Then objAdr = New PostalAddress6
                Adr = Me.objAdr
            End Get
            Set(ByVal Value As PostalAddress6)
                Me.objAdr = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reason details for a return: the original bank transaction code, an originator party, a
    ''' reason choice and repeating free-text lines. All four are reference types, so none needs a
    ''' Specified flag.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="ReturnReasonInformation10", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReturnReasonInformation10
        <XmlElement(ElementName:="OrgnlBkTxCd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(BankTransactionCodeStructure4), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objOrgnlBkTxCd As BankTransactionCodeStructure4 'Original Bank Transaction Code

        <XmlElement(ElementName:="Orgtr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(PartyIdentification32), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objOrgtr As PartyIdentification32 'Originator

        <XmlElement(ElementName:="Rsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(ReturnReason5Choice), namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRsn As ReturnReason5Choice 'Reason

        ''' <summary>
        ''' Each string in the collection becomes a separate AddtlInf element with no wrapper. A
        ''' Nothing entry in the list is left out of the output.
        ''' </summary>
        <XmlElement(ElementName:="AddtlInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(System.String), DataType:="string", namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAddtlInfCollection As AddtlInfCollection 'Additional Information Collection

        <XmlIgnore()> _
        Public Property OrgnlBkTxCd() As BankTransactionCodeStructure4
            Get
                ' Lazy creation on read. This and the getters below all cause their element to
                ' appear once accessed, even if left empty.
                If objOrgnlBkTxCd Is Nothing Then objOrgnlBkTxCd = New BankTransactionCodeStructure4
                OrgnlBkTxCd = Me.objOrgnlBkTxCd
            End Get
            Set(ByVal Value As BankTransactionCodeStructure4)
                Me.objOrgnlBkTxCd = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Orgtr() As PartyIdentification32
            Get
                If objOrgtr Is Nothing Then objOrgtr = New PartyIdentification32
                Orgtr = Me.objOrgtr
            End Get
            Set(ByVal Value As PartyIdentification32)
                Me.objOrgtr = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Rsn() As ReturnReason5Choice
            Get
                If objRsn Is Nothing Then objRsn = New ReturnReason5Choice
                Rsn = Me.objRsn
            End Get
            Set(ByVal Value As ReturnReason5Choice)
                Me.objRsn = Value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property AddtlInfCollection() As AddtlInfCollection
            Get
                ' Returns a ready AddtlInfCollection so callers can Add lines directly. An empty
                ' collection writes no AddtlInf elements.
                If objAddtlInfCollection Is Nothing Then objAddtlInfCollection = New AddtlInfCollection
                AddtlInfCollection = Me.objAddtlInfCollection
            End Get
            Set(ByVal Value As AddtlInfCollection)
                Me.objAddtlInfCollection = Value
            End Set
        End Property
    End Class

End Namespace
