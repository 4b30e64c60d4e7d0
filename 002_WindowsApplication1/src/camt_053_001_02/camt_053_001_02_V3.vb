' Maps part of the ISO 20022 camt.053.001.02 schema onto plain classes that
' System.Xml.Serialization.XmlSerializer reads and writes. The serializer only ever touches the
' public obj-prefixed fields, which carry the element, attribute and namespace mapping. The
' same-named properties are marked XmlIgnore and exist for program code. Each decimal, Boolean and
' enum field is paired with a Specified flag that the property setter raises, so values should be
' assigned through the properties before serializing. Every object or collection property getter
' creates an empty instance on first read, which lets callers build deep nested trees by chained
' property access.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Imports System

Namespace camt_053_001_02
    ''' <summary>
    ''' XmlType sets only the schema type name and namespace; the element name an instance is
    ''' written under comes from the field that holds it in the parent class.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="TotalsPerBankTransactionCode2"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TotalsPerBankTransactionCode2

        ''' <summary>
        ''' NbOfNtries is mapped as text, not as a number, so whatever string is stored is written
        ''' verbatim ("007" stays "007") with no numeric check. A Nothing value is simply omitted
        ''' because IsNullable is False. EditorBrowsable Advanced hides the field from IntelliSense
        ''' under default settings, steering code to the property, while the serializer still binds
        ''' to the field.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="NbOfNtries", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNbOfNtries As String

        ''' <summary>
        ''' Decimal cannot be Nothing, so presence is carried by objSumSpecified instead: while that
        ''' flag is False the Sum element is left out no matter what objSum holds.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Sum", DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSum As Decimal

        ''' <summary>
        ''' The name objSumSpecified follows the XmlSerializer "member name + Specified" convention
        ''' for objSum. XmlIgnore keeps the flag itself out of the XML. On reading, the serializer
        ''' sets it True when a Sum element is present. On writing, False suppresses Sum even if
        ''' objSum is nonzero.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSumSpecified As Boolean

        ''' <summary>
        ''' Same pairing as Sum: objTtlNetNtryAmt is written only while the flag below is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="TtlNetNtryAmt", DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTtlNetNtryAmt As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTtlNetNtryAmtSpecified As Boolean

        ''' <summary>
        ''' No DataType is given, so the enum is written through CreditDebitCode's own XML mapping.
        ''' The enum's zero default is never emitted on its own, because objCdtDbtIndSpecified
        ''' starts False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtInd As CreditDebitCode

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtIndSpecified As Boolean

        ''' <summary>
        ''' Written as "true" or "false"; the companion flag below is what distinguishes an absent
        ''' FcstInd from an explicit false.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="FcstInd", DataType:="boolean", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFcstInd As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFcstIndSpecified As Boolean

        ''' <summary>
        ''' Reference-typed, so no Specified flag is needed. A Nothing field means the BkTxCd
        ''' element is omitted, and any non-Nothing instance, even an empty one, is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BankTransactionCodeStructure4), ElementName:="BkTxCd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBkTxCd As BankTransactionCodeStructure4

        ''' <summary>
        ''' XmlElement on a collection-typed field makes each item its own Avlbty sibling element
        ''' with no wrapper element. For example, three items produce three consecutive Avlbty
        ''' elements, and an empty collection produces none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CashBalanceAvailability2), ElementName:="Avlbty", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAvlbtyCollection As CashBalanceAvailability2Collection

        ''' <summary>
        ''' A plain pass-through with no flag: assigning Nothing removes the NbOfNtries element from
        ''' the next serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property NbOfNtries() As String
            Get
                Return objNbOfNtries
            End Get
            Set(ByVal Value As String)
                objNbOfNtries = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Sum() As Decimal
            Get
                Return objSum
            End Get
            Set(ByVal Value As Decimal)
                objSum = Value
                ' The setter raises the flag, so even Sum = 0 produces <Sum>0</Sum>, whereas a Sum
                ' that was never assigned is omitted. No property resets the flag; to drop Sum
                ' again, objSumSpecified must be set to False directly.
                objSumSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TtlNetNtryAmt() As Decimal
            Get
                Return objTtlNetNtryAmt
            End Get
            Set(ByVal Value As Decimal)
                objTtlNetNtryAmt = Value
                ' Assigning through the property is what makes TtlNetNtryAmt appear in output;
                ' writing objTtlNetNtryAmt directly leaves the flag False and the value
                ' unserialized.
                objTtlNetNtryAmtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return objCdtDbtInd
            End Get
            Set(ByVal Value As CreditDebitCode)
                objCdtDbtInd = Value
                ' Setting any CreditDebitCode value, including the enum's zero member, marks the
                ' indicator as present.
                objCdtDbtIndSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property FcstInd() As Boolean
            Get
                Return objFcstInd
            End Get
            Set(ByVal Value As Boolean)
                objFcstInd = Value
                ' FcstInd = False still raises the flag, so <FcstInd>false</FcstInd> is written
                ' rather than the element being dropped.
                objFcstIndSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BkTxCd() As BankTransactionCodeStructure4
            Get
                ' Reading BkTxCd on an instance where it was never set creates an empty
                ' BankTransactionCodeStructure4. From then on the field is non-Nothing, so an
                ' empty BkTxCd element will be serialized. To test presence without this side
                ' effect, check objBkTxCd Is Nothing instead.
                If Me.objBkTxCd Is Nothing Then
                    Me.objBkTxCd = New BankTransactionCodeStructure4
                End If
                Return Me.objBkTxCd
            End Get
            Set(ByVal value As BankTransactionCodeStructure4)
                ' Accepts Nothing, which removes BkTxCd from output until the getter is read
                ' again.
                Me.objBkTxCd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AvlbtyCollection() As CashBalanceAvailability2Collection
            Get
                ' Unlike the lazy object getters, creating an empty collection here adds no
                ' elements to the output, since an empty list serializes to nothing. Callers can
                ' therefore safely call AvlbtyCollection.Add without a null check.
                If Me.objAvlbtyCollection Is Nothing Then
                    Me.objAvlbtyCollection = New CashBalanceAvailability2Collection
                End If
                Return Me.objAvlbtyCollection
            End Get
            Set(ByVal value As CashBalanceAvailability2Collection)
                Me.objAvlbtyCollection = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer requires a public parameterless constructor. After construction, the
        ''' fields are Nothing, 0 or False with every Specified flag False, so a fresh instance
        ''' serializes with no child elements.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    ''' <summary>
    ''' Pairs an amount with optional currency exchange details. AmountAndCurrencyExchange3 uses
    ''' this type for four differently named elements.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="AmountAndCurrencyExchangeDetails3"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountAndCurrencyExchangeDetails3

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAmt As ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CurrencyExchange5), ElementName:="CcyXchg", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCcyXchg As CurrencyExchange5

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' The Amt created here has no currency and an unflagged value of 0. Reading Amt
                ' alone therefore adds an Amt element with no Ccy attribute to the output.
                If Me.objAmt Is Nothing Then
                    Me.objAmt = New ActiveOrHistoricCurrencyAndAmount
                End If
                Return Me.objAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.objAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CcyXchg() As CurrencyExchange5
            Get
                ' Same lazy-creation side effect as Amt: once read, an empty CcyXchg element is
                ' serialized.
                If Me.objCcyXchg Is Nothing Then
                    Me.objCcyXchg = New CurrencyExchange5
                End If
                Return Me.objCcyXchg
            End Get
            Set(ByVal value As CurrencyExchange5)
                Me.objCcyXchg = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    ''' <summary>
    ''' Holds two text identifiers with no flags or nesting; each is omitted from output while
    ''' Nothing.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="MessageIdentification2"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class MessageIdentification2

        ''' <summary>
        ''' Qualified form puts the element in the camt namespace. IsNullable False means a Nothing
        ''' string is left out entirely rather than written with xsi:nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="MsgNmId", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objMsgNmId As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="MsgId", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objMsgId As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property MsgNmId() As String
            Get
                Return objMsgNmId
            End Get
            Set(ByVal Value As String)
                objMsgNmId = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property MsgId() As String
            Get
                Return objMsgId
            End Get
            Set(ByVal Value As String)
                objMsgId = Value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    ''' <summary>
    ''' Cd and Prtry are independent string fields. The class writes every non-Nothing one, so which
    ''' alternative appears in the XML depends on which field the caller fills.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="ClearingSystemIdentification2Choice"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ClearingSystemIdentification2Choice

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Cd() As String
            Get
                Return objCd
            End Get
            Set(ByVal Value As String)
                objCd = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Prtry() As String
            Get
                Return objPrtry
            End Get
            Set(ByVal Value As String)
                objPrtry = Value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    ''' <summary>
    ''' Two independent alternatives: a single DealPric amount, or a collection of Prtry items
    ''' written as repeated Prtry elements.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="TransactionPrice2Choice"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TransactionPrice2Choice

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="DealPric", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDealPric As ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ProprietaryPrice2), ElementName:="Prtry", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtryCollection As ProprietaryPrice2Collection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DealPric() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' Reading DealPric creates an empty amount, which makes a DealPric element appear
                ' alongside any Prtry elements already present.
                If Me.objDealPric Is Nothing Then
                    Me.objDealPric = New ActiveOrHistoricCurrencyAndAmount
                End If
                Return Me.objDealPric
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.objDealPric = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PrtryCollection() As ProprietaryPrice2Collection
            Get
                ' An empty collection from this getter writes no Prtry elements, so reading it
                ' does not change the output.
                If Me.objPrtryCollection Is Nothing Then
                    Me.objPrtryCollection = New ProprietaryPrice2Collection
                End If
                Return Me.objPrtryCollection
            End Get
            Set(ByVal value As ProprietaryPrice2Collection)
                Me.objPrtryCollection = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    ''' <summary>
    ''' The first four fields share one type and differ only in element name, so the field an
    ''' AmountAndCurrencyExchangeDetails3 instance is stored in decides whether it is written as
    ''' InstdAmt, TxAmt, CntrValAmt or AnncdPstngAmt.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="AmountAndCurrencyExchange3"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountAndCurrencyExchange3

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountAndCurrencyExchangeDetails3), ElementName:="InstdAmt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objInstdAmt As AmountAndCurrencyExchangeDetails3

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountAndCurrencyExchangeDetails3), ElementName:="TxAmt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTxAmt As AmountAndCurrencyExchangeDetails3

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountAndCurrencyExchangeDetails3), ElementName:="CntrValAmt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCntrValAmt As AmountAndCurrencyExchangeDetails3

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountAndCurrencyExchangeDetails3), ElementName:="AnncdPstngAmt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAnncdPstngAmt As AmountAndCurrencyExchangeDetails3

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountAndCurrencyExchangeDetails4), ElementName:="PrtryAmt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtryAmtCollection As AmountAndCurrencyExchangeDetails4Collection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property InstdAmt() As AmountAndCurrencyExchangeDetails3
            Get
                ' Lazy creation allows chained assignment. For example, x.InstdAmt.Amt.Value = 100
                ' creates InstdAmt, then its Amt, then sets Value and raises objValueSpecified.
                ' The result is an InstdAmt element containing an Amt element with text 100.
                If Me.objInstdAmt Is Nothing Then
                    Me.objInstdAmt = New AmountAndCurrencyExchangeDetails3
                End If
                Return Me.objInstdAmt
            End Get
            Set(ByVal value As AmountAndCurrencyExchangeDetails3)
                Me.objInstdAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TxAmt() As AmountAndCurrencyExchangeDetails3
            Get
                ' Same behaviour as InstdAmt: the first read creates an empty TxAmt that will be
                ' serialized from then on.
                If Me.objTxAmt Is Nothing Then
                    Me.objTxAmt = New AmountAndCurrencyExchangeDetails3
                End If
                Return Me.objTxAmt
            End Get
            Set(ByVal value As AmountAndCurrencyExchangeDetails3)
                Me.objTxAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CntrValAmt() As AmountAndCurrencyExchangeDetails3
            Get
                ' Reading CntrValAmt commits an empty CntrValAmt element to the output.
                If Me.objCntrValAmt Is Nothing Then
                    Me.objCntrValAmt = New AmountAndCurrencyExchangeDetails3
                End If
                Return Me.objCntrValAmt
            End Get
            Set(ByVal value As AmountAndCurrencyExchangeDetails3)
                Me.objCntrValAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AnncdPstngAmt() As AmountAndCurrencyExchangeDetails3
            Get
                ' Reading AnncdPstngAmt commits an empty AnncdPstngAmt element to the output.
                If Me.objAnncdPstngAmt Is Nothing Then
                    Me.objAnncdPstngAmt = New AmountAndCurrencyExchangeDetails3
                End If
                Return Me.objAnncdPstngAmt
            End Get
            Set(ByVal value As AmountAndCurrencyExchangeDetails3)
                Me.objAnncdPstngAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PrtryAmtCollection() As AmountAndCurrencyExchangeDetails4Collection
            Get
                ' Items of this collection are written one by one as repeated PrtryAmt elements;
                ' an empty collection contributes nothing.
                If Me.objPrtryAmtCollection Is Nothing Then
                    Me.objPrtryAmtCollection = New AmountAndCurrencyExchangeDetails4Collection
                End If
                Return Me.objPrtryAmtCollection
            End Get
            Set(ByVal value As AmountAndCurrencyExchangeDetails4Collection)
                Me.objPrtryAmtCollection = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    ''' <summary>
    ''' Holds a code string plus a nested Fmly structure; the two fields are serialized
    ''' independently.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="BankTransactionCodeStructure5"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class BankTransactionCodeStructure5

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As String

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BankTransactionCodeStructure6), ElementName:="Fmly", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFmly As BankTransactionCodeStructure6

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Cd() As String
            Get
                Return objCd
            End Get
            Set(ByVal Value As String)
                objCd = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Fmly() As BankTransactionCodeStructure6
            Get
                ' Reading Fmly creates an empty BankTransactionCodeStructure6, so an empty Fmly
                ' element is serialized even when only Cd was meant to be set.
                If Me.objFmly Is Nothing Then
                    Me.objFmly = New BankTransactionCodeStructure6
                End If
                Return Me.objFmly
            End Get
            Set(ByVal value As BankTransactionCodeStructure6)
                Me.objFmly = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    ''' <summary>
    ''' Maps an amount to a single element whose currency is an attribute and whose number is the
    ''' element text. For example, Ccy = "EUR" with Value = 100 under a field named Amt gives
    ''' &lt;Amt Ccy="EUR"&gt;100&lt;/Amt&gt;.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="ActiveOrHistoricCurrencyAndAmount"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' XmlAttribute places Ccy on the enclosing element rather than as a child element; a
        ''' Nothing value leaves the attribute out.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Ccy", DataType:="string")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCcy As String

        ''' <summary>
        ''' XmlText writes the decimal as the element's content, so the type has no child elements
        ''' at all.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="decimal")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objValue As Decimal

        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML; it is raised only by the Value setter below.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objValueSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Ccy() As String
            Get
                Return objCcy
            End Get
            Set(ByVal Value As String)
                objCcy = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Value() As Decimal
            Get
                Return objValue
            End Get
            Set(ByVal Value As Decimal)
                ' Inside this setter the name Value refers to the incoming parameter, not the
                ' property, so this line stores the new decimal rather than recursing.
                objValue = Value
                Me.objValueSpecified = True
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="ChargeType2Choice"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ChargeType2Choice

        ''' <summary>
        ''' The enum Cd field is paired with the flag below, so an unset Cd is not written even
        ''' though its field holds the enum's zero value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As ChargeType1Code

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(GenericIdentification3), ElementName:="Prtry", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As GenericIdentification3

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Cd() As ChargeType1Code
            Get
                Return objCd
            End Get
            Set(ByVal Value As ChargeType1Code)
                objCd = Value
                ' Assigning Cd raises the flag. If Prtry has also been set or read, both Cd and
                ' Prtry are serialized.
                objCdSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Prtry() As GenericIdentification3
            Get
                ' Reading Prtry creates an empty GenericIdentification3, which then appears as a
                ' Prtry element next to any flagged Cd.
                If Me.objPrtry Is Nothing Then
                    Me.objPrtry = New GenericIdentification3
                End If
                Return Me.objPrtry
            End Get
            Set(ByVal value As GenericIdentification3)
                Me.objPrtry = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    ''' <summary>
    ''' Combines a text Id, an optional decimal Rate gated by objRateSpecified, and a nested
    ''' currency amount.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="TaxCharges2"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxCharges2

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objId As String

        ''' <summary>
        ''' Rate is written only while objRateSpecified is True; the stored 0 of a new instance is
        ''' never emitted on its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rate", DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRate As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRateSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAmt As ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Id() As String
            Get
                Return objId
            End Get
            Set(ByVal Value As String)
                objId = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Rate() As Decimal
            Get
                Return objRate
            End Get
            Set(ByVal Value As Decimal)
                objRate = Value
                ' For example, Rate = 0.19 writes <Rate>0.19</Rate>, while an instance whose Rate
                ' was never assigned writes no Rate element.
                objRateSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' Reading Amt creates an amount with no currency and an unflagged value, and that
                ' empty Amt element is then serialized.
                If Me.objAmt Is Nothing Then
                    Me.objAmt = New ActiveOrHistoricCurrencyAndAmount
                End If
                Return Me.objAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.objAmt = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="CurrencyAndAmountRange2"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CurrencyAndAmountRange2

        ''' <summary>
        ''' Amt here is a range choice type, not ActiveOrHistoricCurrencyAndAmount, and is lazily
        ''' created like the other object fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ImpliedCurrencyAmountRangeChoice), ElementName:="Amt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAmt As ImpliedCurrencyAmountRangeChoice

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtInd As CreditDebitCode

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtIndSpecified As Boolean

        ''' <summary>
        ''' Unlike ActiveOrHistoricCurrencyAndAmount, this Ccy is a qualified child element rather
        ''' than an attribute, and it is omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ccy", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCcy As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Amt() As ImpliedCurrencyAmountRangeChoice
            Get
                If Me.objAmt Is Nothing Then
                    Me.objAmt = New ImpliedCurrencyAmountRangeChoice
                End If
                Return Me.objAmt
            End Get
            Set(ByVal value As ImpliedCurrencyAmountRangeChoice)
                Me.objAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return objCdtDbtInd
            End Get
            Set(ByVal Value As CreditDebitCode)
                objCdtDbtInd = Value
                ' Raises the flag so the credit/debit indicator is written, even when the value
                ' assigned is the enum's zero member.
                objCdtDbtIndSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Ccy() As String
            Get
                Return objCcy
            End Get
            Set(ByVal Value As String)
                objCcy = Value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="Party6Choice"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class Party6Choice

        ''' <summary>
        ''' OrgId and PrvtId are separate fields, and every non-Nothing one is serialized. Reading
        ''' both lazy getters below therefore makes both elements appear in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(OrganisationIdentification4), ElementName:="OrgId", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objOrgId As OrganisationIdentification4

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PersonIdentification5), ElementName:="PrvtId", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrvtId As PersonIdentification5

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property OrgId() As OrganisationIdentification4
            Get
                ' Reading OrgId creates an empty OrganisationIdentification4. To test which
                ' alternative is filled without creating one, check objOrgId and objPrvtId
                ' directly.
                If Me.objOrgId Is Nothing Then
                    Me.objOrgId = New OrganisationIdentification4
                End If
                Return Me.objOrgId
            End Get
            Set(ByVal value As OrganisationIdentification4)
                Me.objOrgId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PrvtId() As PersonIdentification5
            Get
                ' Reading PrvtId creates an empty PersonIdentification5 that is serialized from
                ' then on.
                If Me.objPrvtId Is Nothing Then
                    Me.objPrvtId = New PersonIdentification5
                End If
                Return Me.objPrvtId
            End Get
            Set(ByVal value As PersonIdentification5)
                Me.objPrvtId = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", TypeName:="RemittanceInformation5"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class RemittanceInformation5

        ''' <summary>
        ''' Type String with XmlElement on the collection writes each stored string as its own Ustrd
        ''' element. For example, two lines produce two sibling Ustrd elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(String), ElementName:="Ustrd", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objUstrdCollection As UstrdCollection

        ''' <summary>
        ''' Each StructuredRemittanceInformation7 item becomes a separate Strd element after the
        ''' Ustrd elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(StructuredRemittanceInformation7), ElementName:="Strd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objStrdCollection As StructuredRemittanceInformation7Collection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property UstrdCollection() As UstrdCollection
            Get
                ' Lets callers Add lines without a null check; an empty UstrdCollection writes no
                ' Ustrd elements.
                If Me.objUstrdCollection Is Nothing Then
                    Me.objUstrdCollection = New UstrdCollection
                End If
                Return Me.objUstrdCollection
            End Get
            Set(ByVal value As UstrdCollection)
                Me.objUstrdCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property StrdCollection() As StructuredRemittanceInformation7Collection
            Get
                ' An empty StrdCollection from this getter writes no Strd elements, so reading it
                ' alone does not change the output.
                If Me.objStrdCollection Is Nothing Then
                    Me.objStrdCollection = New StructuredRemittanceInformation7Collection
                End If
                Return Me.objStrdCollection
            End Get
            Set(ByVal value As StructuredRemittanceInformation7Collection)
                Me.objStrdCollection = value
            End Set
        End Property

        ''' <summary>
        ''' Parameterless constructor required by XmlSerializer; both collections start as Nothing
        ''' and are created only when their getters are first read.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class
End Namespace
