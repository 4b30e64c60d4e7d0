' Carries the totals for one bank transaction code for XmlSerializer: an entry count, a sum, a net
' amount with its credit or debit sign, a forecast flag, the code itself and any availability
' items. The four value-type fields each pair with a Specified flag. Their setters raise the flag,
' so only values assigned through a property, or read from XML, are written. The object-typed
' members are created on first read instead.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="TotalsPerBankTransactionCode2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class TotalsPerBankTransactionCode2

        ''' <summary>
        ''' NbOfNtries is kept as text. It is neither parsed nor checked against the number of
        ''' entries anywhere here.
        ''' </summary>
        <XmlElement(ElementName:="NbOfNtries", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __NbOfNtries As String

        ''' <summary>
        ''' Sum starts at 0. Because a Decimal is never Nothing, the paired __SumSpecified decides
        ''' whether Sum is written.
        ''' </summary>
        <XmlElement(ElementName:="Sum", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Sum As Decimal

        ''' <summary>
        ''' Written only while True. For example, a fresh object writes no Sum, but setting Sum = 0
        ''' through the property writes a Sum element with value 0.
        ''' </summary>
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SumSpecified As Boolean

        <XmlElement(ElementName:="TtlNetNtryAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TtlNetNtryAmt As Decimal

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TtlNetNtryAmtSpecified As Boolean

        ''' <summary>
        ''' A CreditDebitCode is an enumeration, so like the decimals it relies on its own Specified
        ''' flag to be omitted.
        ''' </summary>
        <XmlElement(ElementName:="CdtDbtInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __CdtDbtInd As CreditDebitCode

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __CdtDbtIndSpecified As Boolean

        ''' <summary>
        ''' Without __FcstIndSpecified, False could not be told apart from absent. Setting FcstInd =
        ''' False through the property still writes the element with value false.
        ''' </summary>
        <XmlElement(ElementName:="FcstInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __FcstInd As Boolean

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __FcstIndSpecified As Boolean

        <XmlElement(Type:=GetType(BankTransactionCodeStructure4), ElementName:="BkTxCd", IsNullable:=False, _
                Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __BkTxCd As BankTransactionCodeStructure4

        ''' <summary>
        ''' Each CashBalanceAvailability2 becomes its own Avlbty element at this level, with no
        ''' wrapper. An empty collection writes none.
        ''' </summary>
        <XmlElement(Type:=GetType(CashBalanceAvailability2), ElementName:="Avlbty", IsNullable:=False, _
                Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __AvlbtyCollection As CashBalanceAvailability2Collection

        <XmlIgnore()> Public Property NbOfNtries() As String
            Get
                Return __NbOfNtries
            End Get
            Set(ByVal value As String)
                __NbOfNtries = value
            End Set
        End Property

        <XmlIgnore()> Public Property Sum() As Decimal
            Get
                Return __Sum
            End Get
            Set(ByVal value As Decimal)
                __Sum = value
                ' Marks Sum as present for any value assigned, 0 included. Assigning __Sum
                ' directly leaves the flag unchanged.
                __SumSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property TtlNetNtryAmt() As Decimal
            Get
                Return __TtlNetNtryAmt
            End Get
            Set(ByVal value As Decimal)
                __TtlNetNtryAmt = value
                ' The same rule applies to TtlNetNtryAmt. Its sign is expressed separately through
                ' CdtDbtInd, which is set on its own.
                __TtlNetNtryAmtSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return __CdtDbtInd
            End Get
            Set(ByVal value As CreditDebitCode)
                __CdtDbtInd = value
                __CdtDbtIndSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property FcstInd() As Boolean
            Get
                Return __FcstInd
            End Get
            Set(ByVal value As Boolean)
                __FcstInd = value
                ' Once the flag is set, the only way to drop FcstInd from the output is to clear
                ' __FcstIndSpecified.
                __FcstIndSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property BkTxCd() As BankTransactionCodeStructure4
            Get
                ' Reading BkTxCd stores a new BankTransactionCodeStructure4, so an empty BkTxCd
                ' element is written from then on.
                If (__BkTxCd Is Nothing) Then __BkTxCd = New BankTransactionCodeStructure4
                Return __BkTxCd
            End Get
            Set(ByVal value As BankTransactionCodeStructure4)
                __BkTxCd = value
            End Set
        End Property

        <XmlIgnore()> Public Property AvlbtyCollection() As CashBalanceAvailability2Collection
            Get
                ' The created collection is kept in the field, so items added through the returned
                ' reference are the ones serialized.
                If (__AvlbtyCollection Is Nothing) Then __AvlbtyCollection = New CashBalanceAvailability2Collection
                Return __AvlbtyCollection
            End Get
            Set(ByVal value As CashBalanceAvailability2Collection)
                __AvlbtyCollection = value
            End Set
        End Property

    End Class
End Namespace
