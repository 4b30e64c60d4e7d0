Imports System.ComponentModel


''' <summary>
''' XmlSerializer writes the public fields, which it emits in declaration order, while the
''' properties carry XmlIgnore so nothing is written twice. Reordering or renaming the fields
''' changes the element order and names that the pain.002.001.03 schema expects. IsNullable False
''' means a field left as Nothing is omitted rather than written as nil.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlTypeAttribute(TypeName:="FinancialInstitutionIdentification7", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class FinancialInstitutionIdentification7
    ''' <summary>Financial institution identification/Business identifier code.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="BIC", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __BIC As String
    ''' <summary>Clearing system identification.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ClearingSystemMemberIdentification2), ElementName:="ClrSysMmbId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __ClrSysMmbId As ClearingSystemMemberIdentification2
    ''' <summary>Financial institution name.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Nm As String
    ''' <summary>Address information for the financial institution.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PostalAddress6), ElementName:="PstlAdr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __PstlAdr As PostalAddress6
    ''' <summary>A unique and unambiguous identification of a financial institution.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(GenericFinancialIdentification1), ElementName:="Othr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Othr As GenericFinancialIdentification1

    ''' <summary>Financial institution identification/Business identifier code.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property BIC() As String
        Get
            ' A value of Nothing leaves BIC out of the output, while an empty string writes an
            ' empty element.
            Return __BIC
        End Get
        Set(ByVal Value As String)
            __BIC = Value
        End Set
    End Property
    ''' <summary>Clearing system identification.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ClrSysMmbId() As ClearingSystemMemberIdentification2
        Get
            ' A read of this property creates an empty object. Because the field is then non-null,
            ' an empty ClrSysMmbId element is written on the next serialization. To test for
            ' presence, check __ClrSysMmbId Is Nothing rather than reading the property.
            If __ClrSysMmbId Is Nothing Then
                __ClrSysMmbId = New ClearingSystemMemberIdentification2
            End If
            Return __ClrSysMmbId
        End Get
        Set(ByVal Value As ClearingSystemMemberIdentification2)
            ' Assigning Nothing removes the element from the output, but the next read of the
            ' property puts an empty one back.
            __ClrSysMmbId = Value
        End Set
    End Property
    ''' <summary>Financial institution name.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Nm() As String
        Get
            Return __Nm
        End Get
        Set(ByVal Value As String)
            __Nm = Value
        End Set
    End Property
    ''' <summary>Address information for the financial institution.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PstlAdr() As PostalAddress6
        Get
            ' Reading creates an empty postal address that is then serialized, so test __PstlAdr
            ' for presence instead.
            If __PstlAdr Is Nothing Then
                __PstlAdr = New PostalAddress6
            End If
            Return __PstlAdr
        End Get
        Set(ByVal Value As PostalAddress6)
            __PstlAdr = Value
        End Set
    End Property
    ''' <summary>A unique and unambiguous identification of a financial institution.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Othr() As GenericFinancialIdentification1
        Get
            ' As with the other nested parts, a read alone is enough to make an empty Othr element
            ' appear in the output.
            If __Othr Is Nothing Then
                __Othr = New GenericFinancialIdentification1
            End If
            Return __Othr
        End Get
        Set(ByVal Value As GenericFinancialIdentification1)
            __Othr = Value
        End Set
    End Property
End Class

''' <summary>
''' The fields below are written in declaration order as qualified elements of the pain.002.001.03
''' namespace, and properties are not serialized.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashAccount16", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class CashAccount16
    ''' <summary>Unique and unambiguous identification of an account between the account owner and the account servicer.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(AccountIdentification4Choice), ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Id As AccountIdentification4Choice
    ''' <summary>Specifies the nature, or use of the account.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccountType2), ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Tp As CashAccountType2
    ''' <summary>Identification of the currency in which the account is held.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ccy", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Ccy As String
    ''' <summary>Name of the account, as assigned by the account servicer.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Nm As String

    ''' <summary>Unique and unambiguous identification of an account between the account owner and the account servicer.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Id() As AccountIdentification4Choice
        Get
            ' A read creates an empty account identification, which is then written as an empty Id
            ' element. Check __Id to see whether one was supplied.
            If __Id Is Nothing Then
                __Id = New AccountIdentification4Choice
            End If
            Return __Id
        End Get
        Set(ByVal Value As AccountIdentification4Choice)
            __Id = Value
        End Set
    End Property
    ''' <summary>Specifies the nature, or use of the account.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Tp() As CashAccountType2
        Get
            ' Reading Tp creates an empty type object that will be serialized, even if nothing was
            ' assigned to it.
            If __Tp Is Nothing Then
                __Tp = New CashAccountType2
            End If
            Return __Tp
        End Get
        Set(ByVal Value As CashAccountType2)
            __Tp = Value
        End Set
    End Property
    ''' <summary>Identification of the currency in which the account is held.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Ccy() As String
        Get
            ' Ccy is written exactly as stored, and nothing here checks its length or letters.
            Return __Ccy
        End Get
        Set(ByVal Value As String)
            __Ccy = Value
        End Set
    End Property
    ''' <summary>Name of the account, as assigned by the account servicer.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Nm() As String
        Get
            Return __Nm
        End Get
        Set(ByVal Value As String)
            __Nm = Value
        End Set
    End Property
End Class

''' <summary>
''' Nothing here stops both Cd and Prtry from being filled. Every non-null field is written, so the
''' choice depends on callers setting only one.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlTypeAttribute(TypeName:="ServiceLevel8Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class ServiceLevel8Choice
    ''' <summary>Agreement under which or rules under which the transaction should be processed.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Cd As String
    ''' <summary>Agreement under which or rules under which the transaction should be processed.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Prtry As String

    ''' <summary>Agreement under which or rules under which the transaction should be processed.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cd() As String
        Get
            Return __Cd
        End Get
        Set(ByVal Value As String)
            __Cd = Value
        End Set
    End Property

    ''' <summary>
    ''' Prtry is a plain string, so Nothing omits the element and an empty string writes an empty
    ''' one.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prtry() As String
        Get
            Return __Prtry
        End Get
        Set(ByVal Value As String)
            __Prtry = Value
        End Set
    End Property
End Class

''' <summary>
''' Amt is created on first read, while CdtDbtInd is written only after its setter or the Specified
''' flag marks it.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlTypeAttribute(TypeName:="DocumentAdjustment1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class DocumentAdjustment1
    ''' <summary>Amount by which the total amount that has been remitted has been adjusted.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Amt As ActiveOrHistoricCurrencyAndAmount
    ''' <summary>Indicates whether the amount of money has been reversed or added.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __CdtDbtInd As CreditDebitCode
    ''' <summary>
    ''' This controls whether CdtDbtInd is written, because an enum field always has a value and the
    ''' default would otherwise be written as a real indicator. The name must stay the field name
    ''' plus "Specified" for XmlSerializer to pair them.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __CdtDbtIndSpecified As Boolean
    ''' <summary>Reason for the amount adjustment.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Rsn As String
    ''' <summary>Additional information about the amount adjustment.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="AddtlInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __AddtlInf As String

    ''' <summary>Amount by which the total amount that has been remitted has been adjusted.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
        Get
            ' The amount object is created empty on first read and then appears in the output as
            ' an empty Amt element.
            If __Amt Is Nothing Then
                __Amt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return __Amt
        End Get
        Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
            __Amt = Value
        End Set
    End Property
    ''' <summary>Indicates whether the amount of money has been reversed or added.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CdtDbtInd() As CreditDebitCode
        Get
            Return __CdtDbtInd
        End Get
        Set(ByVal Value As CreditDebitCode)
            __CdtDbtInd = Value
            ' No property resets the flag. Once a value is assigned, the element is written until
            ' __CdtDbtIndSpecified is set to False directly.
            __CdtDbtIndSpecified = True
        End Set
    End Property
    ''' <summary>Reason for the amount adjustment.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Rsn() As String
        Get
            Return __Rsn
        End Get
        Set(ByVal Value As String)
            __Rsn = Value
        End Set
    End Property
    ''' <summary>Additional information about the amount adjustment.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AddtlInf() As String
        Get
            Return __AddtlInf
        End Get
        Set(ByVal Value As String)
            __AddtlInf = Value
        End Set
    End Property
End Class

''' <summary>
''' Each amount field is omitted while Nothing, but reading its property creates an empty amount
''' that is then written.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlTypeAttribute(TypeName:="RemittanceAmount1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class RemittanceAmount1
    ''' <summary>Amount of money due for payment.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="DuePyblAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __DuePyblAmt As ActiveOrHistoricCurrencyAndAmount
    ''' <summary>Amount of discount applied.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="DscntApldAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __DscntApldAmt As ActiveOrHistoricCurrencyAndAmount
    ''' <summary>Credit note amount.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="CdtNoteAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __CdtNoteAmt As ActiveOrHistoricCurrencyAndAmount
    ''' <summary>Total tax applied to the payment.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="TaxAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __TaxAmt As ActiveOrHistoricCurrencyAndAmount
    ''' <summary>Amount by which the total amount that has been remitted has been adjusted with information on the reason for the amount adjustment.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(DocumentAdjustment1), ElementName:="AdjstmntAmtAndRsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __AdjstmntAmtAndRsnCollection As DocumentAdjustment1Collection
    ''' <summary>Net amount of money that has been remitted.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="RmtdAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __RmtdAmt As ActiveOrHistoricCurrencyAndAmount

    ''' <summary>Amount of money due for payment.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DuePyblAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            ' Reading DuePyblAmt only to inspect it leaves an empty DuePyblAmt element in the
            ' output.
            If __DuePyblAmt Is Nothing Then
                __DuePyblAmt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return __DuePyblAmt
        End Get
        Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
            __DuePyblAmt = Value
        End Set
    End Property
    ''' <summary>Amount of discount applied.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DscntApldAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If __DscntApldAmt Is Nothing Then
                __DscntApldAmt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return __DscntApldAmt
        End Get
        Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
            __DscntApldAmt = Value
        End Set
    End Property
    ''' <summary>Credit note amount.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CdtNoteAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If __CdtNoteAmt Is Nothing Then
                __CdtNoteAmt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return __CdtNoteAmt
        End Get
        Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
            __CdtNoteAmt = Value
        End Set
    End Property
    ''' <summary>Total tax applied to the payment.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TaxAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If __TaxAmt Is Nothing Then
                __TaxAmt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return __TaxAmt
        End Get
        Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
            __TaxAmt = Value
        End Set
    End Property
    ''' <summary>Amount by which the total amount that has been remitted has been adjusted with information on the reason for the amount adjustment.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AdjstmntAmtAndRsnCollection() As DocumentAdjustment1Collection
        Get
            ' An unwrapped collection with no items writes no elements, so this lazy creation does
            ' not change the output the way the single nested parts do.
            If __AdjstmntAmtAndRsnCollection Is Nothing Then
                __AdjstmntAmtAndRsnCollection = New DocumentAdjustment1Collection
            End If
            Return __AdjstmntAmtAndRsnCollection
        End Get
        Set(ByVal Value As DocumentAdjustment1Collection)
            ' Assigning Nothing drops all AdjstmntAmtAndRsn elements, and the next read replaces
            ' it with an empty collection.
            __AdjstmntAmtAndRsnCollection = Value
        End Set
    End Property
    ''' <summary>Net amount of money that has been remitted.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property RmtdAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            ' An empty RmtdAmt object is created and later serialized whenever this getter is
            ' read.
            If __RmtdAmt Is Nothing Then
                __RmtdAmt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return __RmtdAmt
        End Get
        Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
            __RmtdAmt = Value
        End Set
    End Property
End Class

''' <summary>
''' OrgnlCtrlSum and PmtInfSts are value types, so the paired Specified flags alone decide whether
''' they are written. The collections add repeated elements directly, with no wrapper element.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlTypeAttribute(TypeName:="OriginalPaymentInformation1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class OriginalPaymentInformation1
    ''' <summary>Original payment information group as it appeared in the original payment initiation message.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrgnlPmtInfId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __OrgnlPmtInfId As String
    ''' <summary>Original number of transactions within the transaction group as it appeared in the original payment initiation message.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrgnlNbOfTxs", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __OrgnlNbOfTxs As String
    ''' <summary>Original control sum as it appeared in the original payment initiation message.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrgnlCtrlSum", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __OrgnlCtrlSum As Decimal
    ''' <summary>
    ''' Without this flag a control sum of zero and an unset one would look the same. Only
    ''' OrgnlCtrlSum sets it, and a zero sum is written once it has been set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __OrgnlCtrlSumSpecified As Boolean
    ''' <summary>Status of a transaction group.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="PmtInfSts", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __PmtInfSts As TransactionGroupStatus3Code
    ''' <summary>
    ''' PmtInfSts is an enum and cannot be Nothing, so this flag alone keeps an unset status out of
    ''' the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __PmtInfStsSpecified As Boolean
    ''' <summary>Detailed information on the status of the transaction group.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(StatusReasonInformation8), ElementName:="StsRsnInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __StsRsnInfCollection As StatusReasonInformation8Collection
    ''' <summary>Total transactions summary for each transaction status.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(NumberOfTransactionsPerStatus3), ElementName:="NbOfTxsPerSts", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __NbOfTxsPerStsCollection As NumberOfTransactionsPerStatus3Collection
    ''' <summary>Set of elements used to provide information on the status of a transaction.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PaymentTransactionInformation25), ElementName:="TxInfAndSts", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __TxInfAndStsCollection As PaymentTransactionInformation25Collection

    ''' <summary>Original payment information group as it appeared in the original payment initiation message.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrgnlPmtInfId() As String
        Get
            Return __OrgnlPmtInfId
        End Get
        Set(ByVal Value As String)
            __OrgnlPmtInfId = Value
        End Set
    End Property
    ''' <summary>Original number of transactions within the transaction group as it appeared in the original payment initiation message.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrgnlNbOfTxs() As String
        Get
            ' The count is kept as text and written exactly as stored. Nothing here parses it or
            ' compares it with the number of entries in TxInfAndStsCollection.
            Return __OrgnlNbOfTxs
        End Get
        Set(ByVal Value As String)
            __OrgnlNbOfTxs = Value
        End Set
    End Property
    ''' <summary>Original control sum as it appeared in the original payment initiation message.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrgnlCtrlSum() As Decimal
        Get
            Return __OrgnlCtrlSum
        End Get
        Set(ByVal Value As Decimal)
            __OrgnlCtrlSum = Value
            ' Assigning any value, zero included, marks the sum for output.
            __OrgnlCtrlSumSpecified = True
        End Set
    End Property
    ''' <summary>Status of a transaction group.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PmtInfSts() As TransactionGroupStatus3Code
        Get
            Return __PmtInfSts
        End Get
        Set(ByVal Value As TransactionGroupStatus3Code)
            __PmtInfSts = Value
            ' Assigning any status, including the enum's first member, marks it for output.
            __PmtInfStsSpecified = True
        End Set
    End Property
    ''' <summary>Detailed information on the status of the transaction group.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property StsRsnInfCollection() As StatusReasonInformation8Collection
        Get
            ' Each item becomes a separate StsRsnInf element, and an empty collection writes
            ' nothing.
            If __StsRsnInfCollection Is Nothing Then
                __StsRsnInfCollection = New StatusReasonInformation8Collection
            End If
            Return __StsRsnInfCollection
        End Get
        Set(ByVal Value As StatusReasonInformation8Collection)
            __StsRsnInfCollection = Value
        End Set
    End Property
    ''' <summary>Total transactions summary for each transaction status.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NbOfTxsPerStsCollection() As NumberOfTransactionsPerStatus3Collection
        Get
            If __NbOfTxsPerStsCollection Is Nothing Then
                __NbOfTxsPerStsCollection = New NumberOfTransactionsPerStatus3Collection
            End If
            Return __NbOfTxsPerStsCollection
        End Get
        Set(ByVal Value As NumberOfTransactionsPerStatus3Collection)
            __NbOfTxsPerStsCollection = Value
        End Set
    End Property
    ''' <summary>Set of elements used to provide information on the status of a transaction.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TxInfAndStsCollection() As PaymentTransactionInformation25Collection
        Get
            ' Each item is written as a TxInfAndSts element directly under this group, in the
            ' order the collection holds them.
            If __TxInfAndStsCollection Is Nothing Then
                __TxInfAndStsCollection = New PaymentTransactionInformation25Collection
            End If
            Return __TxInfAndStsCollection
        End Get
        Set(ByVal Value As PaymentTransactionInformation25Collection)
            __TxInfAndStsCollection = Value
        End Set
    End Property
End Class

''' <summary>
''' Both Cd and Prtry can be written together. Cd appears only while __CdSpecified is True, and
''' Prtry only while it is not Nothing.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReferredDocumentType1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class ReferredDocumentType1Choice
    ''' <summary>Type of document referred to.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Cd As DocumentType5Code
    ''' <summary>
    ''' This pairs with __Cd because the name matches, so Cd is written only after it has been
    ''' assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __CdSpecified As Boolean
    ''' <summary>Document type referred to, in a proprietary form.</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Prtry As String

    ''' <summary>Type of document referred to.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cd() As DocumentType5Code
        Get
            Return __Cd
        End Get
        Set(ByVal Value As DocumentType5Code)
            __Cd = Value
            ' The setter gives no way to clear the code. To drop Cd from the output after it has
            ' been set, reset __CdSpecified directly.
            __CdSpecified = True
        End Set
    End Property
    ''' <summary>Document type referred to, in a proprietary form.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prtry() As String
        Get
            Return __Prtry
        End Get
        Set(ByVal Value As String)
            __Prtry = Value
        End Set
    End Property
End Class

''' <summary>
''' Orgtr and Rsn are created on first read and are then written as elements even when empty.
''' AddtlInf is written once per string in its collection.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlTypeAttribute(TypeName:="StatusReasonInformation8", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class StatusReasonInformation8
    ''' <summary>Entity that provides the information specified in this block.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="Orgtr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Orgtr As PartyIdentification32
    ''' <summary>Reason for the status, in a proprietary form.</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(StatusReason6Choice), ElementName:="Rsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __Rsn As StatusReason6Choice
    ''' <summary>Provides additional information on the status of the transaction, in addition to information provided in the status code (Pending/Rejected).</summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(String), ElementName:="AddtlInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __AddtlInfCollection As AddtlInfCollection

    ''' <summary>Entity that provides the information specified in this block.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Orgtr() As PartyIdentification32
        Get
            ' Reading Orgtr adds an empty originator element to the output, so use __Orgtr to test
            ' whether one was given.
            If __Orgtr Is Nothing Then
                __Orgtr = New PartyIdentification32
            End If
            Return __Orgtr
        End Get
        Set(ByVal Value As PartyIdentification32)
            __Orgtr = Value
        End Set
    End Property
    ''' <summary>Reason for the status, in a proprietary form.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Rsn() As StatusReason6Choice
        Get
            ' An empty reason object is created on first read and will be serialized.
            If __Rsn Is Nothing Then
                __Rsn = New StatusReason6Choice
            End If
            Return __Rsn
        End Get
        Set(ByVal Value As StatusReason6Choice)
            __Rsn = Value
        End Set
    End Property
    ''' <summary>Provides additional information on the status of the transaction, in addition to information provided in the status code (Pending/Rejected).</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AddtlInfCollection() As AddtlInfCollection
        Get
            ' Each string in the collection is written as its own AddtlInf element, and an empty
            ' collection writes none.
            If __AddtlInfCollection Is Nothing Then
                __AddtlInfCollection = New AddtlInfCollection
            End If
            Return __AddtlInfCollection
        End Get
        Set(ByVal Value As AddtlInfCollection)
            __AddtlInfCollection = Value
        End Set
    End Property
End Class

''' <summary>
''' BirthDt has the "date" data type, so only the date part is written and the time of day is
''' dropped.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlTypeAttribute(TypeName:="DateAndPlaceOfBirth", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class DateAndPlaceOfBirth
    ''' <summary>Date on which a person was born.</summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="BirthDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")>
	<EditorBrowsable(EditorBrowsableState.Advanced)>
	Public __BirthDt As DateTime
    ''' <summary>
    ''' XmlSerializer pairs a member named X with a Boolean named XSpecified, so this flag decides
    ''' whether BirthDt is written. A DateTime can never be Nothing, so without the flag the element
    ''' could not be left out. On reading, the serializer sets it True only when the element is
    ''' present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public __BirthDtSpecified As Boolean
    ''' <summary>Province where a person was born.</summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="PrvcOfBirth", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")>
	<EditorBrowsable(EditorBrowsableState.Advanced)>
	Public __PrvcOfBirth As String
    ''' <summary>City where a person was born.</summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="CityOfBirth", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")>
	<EditorBrowsable(EditorBrowsableState.Advanced)>
	Public __CityOfBirth As String
    ''' <summary>Country where a person was born.</summary>
	<System.Xml.Serialization.XmlElementAttribute(ElementName:="CtryOfBirth", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")>
	<EditorBrowsable(EditorBrowsableState.Advanced)>
	Public __CtryOfBirth As String

    ''' <summary>Date on which a person was born.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property BirthDt() As DateTime
        Get
            ' This returns the constructor's current time when no BirthDt element was read or set,
            ' so check __BirthDtSpecified first.
            Return __BirthDt
        End Get
        Set(ByVal Value As DateTime)
            __BirthDt = Value
            ' From here on BirthDt is written, with only its date part kept.
            __BirthDtSpecified = True
        End Set
    End Property
    ''' <summary>Date on which a person was born.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property BirthDtUtc() As DateTime
        Get
            ' ToUniversalTime treats a value of Unspecified kind as local time, and values read
            ' from the XML are usually of that kind. The result can therefore fall on a different
            ' calendar day than the stored date. For example, 00:30 stored at UTC+2 comes back as
            ' 22:30 on the previous day.
            Return __BirthDt.ToUniversalTime
        End Get
        Set(value As DateTime)
            ' The value is stored as local time, but the "date" data type writes only the day
            ' part. For example, 23:00 UTC set from a UTC+2 zone is stored as 01:00 local on the
            ' next day, and that next day is what gets written.
            __BirthDt = value.ToLocalTime
            ' Setting the UTC form counts as specifying the date, the same as the BirthDt setter.
            __BirthDtSpecified = True
        End Set
    End Property
    ''' <summary>Province where a person was born.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PrvcOfBirth() As String
        Get
            Return __PrvcOfBirth
        End Get
        Set(ByVal Value As String)
            __PrvcOfBirth = Value
        End Set
    End Property
    ''' <summary>City where a person was born.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CityOfBirth() As String
        Get
            Return __CityOfBirth
        End Get
        Set(ByVal Value As String)
            __CityOfBirth = Value
        End Set
    End Property
    ''' <summary>Country where a person was born.</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CtryOfBirth() As String
        Get
            Return __CtryOfBirth
        End Get
        Set(ByVal Value As String)
            __CtryOfBirth = Value
        End Set
    End Property

    Public Sub New()
        ' Deserialization runs this constructor before reading the XML, so a BirthDt element that
        ' is absent leaves the current local time here with __BirthDtSpecified False. Check
        ' __BirthDtSpecified before using BirthDt. A new instance also holds the current time
        ' until a setter is called, but nothing is written for it while the flag stays False.
        __BirthDt = DateTime.Now
    End Sub
End Class
