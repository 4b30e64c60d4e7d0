Imports System.Xml.Serialization

' Modèles XmlSerializer des ordres SEPA que le programme relit (ISO 20022) : seulement les
' éléments qu'il lit ; les autres éléments du fichier sont ignorés à la lecture.

Namespace Global.TurboDLL.SCT_Simple

    ''' <summary>Virements SEPA, pain.001.001.02.</summary>
    <XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02", IsNullable:=False)>
    Public Class Document
        ''' <summary>
        ''' The element name contains dots, so it is given explicitly. When this class is
        ''' deserialized, a Document root in another namespace, such as pain.001.001.03, makes
        ''' XmlSerializer throw InvalidOperationException.
        ''' </summary>
        <XmlElement("pain.001.001.02")> Public pain00100102 As pain00100102
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02")>
    Public Class pain00100102
        Public GrpHdr As GroupHeader1
        ''' <summary>
        ''' XmlElement on the array reads each PmtInf that appears directly under the parent, with
        ''' no wrapper element.
        ''' </summary>
        <XmlElement("PmtInf")> Public PmtInf As PaymentInstructionInformation1()
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02")>
    Public Class GroupHeader1
        ''' <summary>
        ''' Here the creation time is parsed as xs:dateTime into a Date, whereas GroupHeader32 keeps
        ''' it as the raw string.
        ''' </summary>
        Public CreDtTm As Date
        Public NbOfTxs As String
        Public CtrlSum As Decimal
        ''' <summary>
        ''' By XmlSerializer's "Specified" convention, this field is True only when CtrlSum was
        ''' present in the file. Otherwise CtrlSum stays 0.
        ''' </summary>
        <XmlIgnore> Public CtrlSumSpecified As Boolean
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02")>
    Public Class PaymentInstructionInformation1
        Public PmtInfId As String
        ''' <summary>
        ''' DataType "date" reads an xs:date, a date without a time part.
        ''' </summary>
        <XmlElement(DataType:="date")> Public ReqdExctnDt As Date
        Public Dbtr As PartyIdentification
        Public DbtrAcct As CashAccount
        <XmlElement("CdtTrfTxInf")> Public CdtTrfTxInf As CreditTransferTransactionInformation1()
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02")>
    Public Class PartyIdentification
        Public Nm As String
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02")>
    Public Class CashAccount
        Public Id As AccountIdentification
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02")>
    Public Class AccountIdentification
        ''' <summary>
        ''' Only the IBAN form of the account identifier is mapped, into the field named Item. Any
        ''' other form is ignored.
        ''' </summary>
        <XmlElement("IBAN")> Public Item As String
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02")>
    Public Class CreditTransferTransactionInformation1
        Public Amt As AmountType1
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02")>
    Public Class AmountType1
        ''' <summary>
        ''' Item is typed Object, and the attribute makes InstdAmt deserialize as CurrencyAndAmount,
        ''' so readers cast Item to that class.
        ''' </summary>
        <XmlElement("InstdAmt", GetType(CurrencyAndAmount))> Public Item As Object
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.02")>
    Public Class CurrencyAndAmount
        ''' <summary>
        ''' The amount is taken from the element's text, so &lt;InstdAmt
        ''' Ccy="EUR"&gt;125.50&lt;/InstdAmt&gt; gives 125.50. The Ccy attribute is not mapped.
        ''' </summary>
        <XmlText> Public Value As Decimal
    End Class

End Namespace

Namespace Global.TurboDLL.SCTv4_Simple

    ''' <summary>Virements SEPA, pain.001.001.03.</summary>
    <XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03", IsNullable:=False)>
    Public Class Document
        Public CstmrCdtTrfInitn As CustomerCreditTransferInitiationV03
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03")>
    Public Class CustomerCreditTransferInitiationV03
        Public GrpHdr As GroupHeader32
        ''' <summary>
        ''' The list is created up front, so a file with no PmtInf leaves it empty rather than
        ''' Nothing, and XmlSerializer adds elements to this instance.
        ''' </summary>
        <XmlElement("PmtInf")> Public PmtInfCollection As New List(Of PaymentInstructionInformation3)
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03")>
    Public Class GroupHeader32
        Public CreDtTm As String
        Public NbOfTxs As String
        ''' <summary>
        ''' The CtrlSum element is read into Obj_CtrlSum. The read-only CtrlSum property below
        ''' exposes it under the same name as in pain.001.001.02, and Obj_CtrlSumSpecified tells
        ''' whether it was present.
        ''' </summary>
        <XmlElement("CtrlSum")> Public Obj_CtrlSum As Decimal
        <XmlIgnore> Public Obj_CtrlSumSpecified As Boolean

        <XmlIgnore> Public ReadOnly Property CtrlSum As Decimal
            Get
                Return Obj_CtrlSum
            End Get
        End Property
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03")>
    Public Class PaymentInstructionInformation3
        Public PmtInfId As String
        Public NbOfTxs As String
        Public CtrlSum As Decimal
        ''' <summary>
        ''' The requested execution date is kept as the text found in the file, without parsing.
        ''' </summary>
        Public ReqdExctnDt As String
        Public Dbtr As PartyIdentification32
        Public DbtrAcct As CashAccount16
        <XmlElement("CdtTrfTxInf")> Public CdtTrfTxInfCollection As New List(Of CreditTransferTransactionInformation10)
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03")>
    Public Class PartyIdentification32
        Public Nm As String
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03")>
    Public Class CashAccount16
        Public Id As AccountIdentification4Choice
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03")>
    Public Class AccountIdentification4Choice
        Public IBAN As String
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03")>
    Public Class CreditTransferTransactionInformation10
        ''' <summary>
        ''' Only the amount of each transaction is read.
        ''' </summary>
        Public Amt As AmountType3Choice
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03")>
    Public Class AmountType3Choice
        Public InstdAmt As ActiveOrHistoricCurrencyAndAmount
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03")>
    Public Class ActiveOrHistoricCurrencyAndAmount
        <XmlText> Public Value As Decimal
    End Class

End Namespace

Namespace Global.TurboDLL.SDD_Simple

    ''' <summary>Prélèvements SEPA, pain.008.001.02.</summary>
    <XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02", IsNullable:=False)>
    Public Class Document
        Public CstmrDrctDbtInitn As CustomerDirectDebitInitiationV02
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
    Public Class CustomerDirectDebitInitiationV02
        Public GrpHdr As GroupHeader39
        ''' <summary>
        ''' Each PmtInf gives only its identifier, its counts, its control sum, its collection date
        ''' and its creditor. No transaction detail is mapped.
        ''' </summary>
        <XmlElement("PmtInf")> Public PmtInfCollection As New List(Of PaymentInstructionInformation4)
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
    Public Class GroupHeader39
        ''' <summary>
        ''' CreDtTm is the only part of the group header that is read.
        ''' </summary>
        Public CreDtTm As String
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
    Public Class PaymentInstructionInformation4
        Public PmtInfId As String
        Public NbOfTxs As String
        Public CtrlSum As Decimal
        Public ReqdColltnDt As String
        Public Cdtr As PartyIdentification32
        Public CdtrAcct As CashAccount16
    End Class

    ''' <summary>
    ''' These classes share names with the ones in SCTv4_Simple but are distinct types in another
    ''' XML namespace, so code that uses both must qualify them.
    ''' </summary>
    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
    Public Class PartyIdentification32
        Public Nm As String
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
    Public Class CashAccount16
        Public Id As AccountIdentification4Choice
    End Class

    <XmlType([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
    Public Class AccountIdentification4Choice
        Public IBAN As String
    End Class

End Namespace
