' Holds one interest amount applied to a transaction as XML: the amount, a credit or debit
' indicator, an interest type, any number of rates, a period and a reason, all in the
' camt.053.001.02 namespace. XmlSerializer uses the public obj fields, and the XmlIgnore
' properties wrap them. Object-typed members are created on first read of their properties, while
' the enum indicator relies on a Specified flag that its setter raises. Setting the amount through
' Amt does not set the direction; CdtDbtInd must be assigned separately for it to be written.
Namespace camt_053_001_02

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransactionInterest2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TransactionInterest2

        ''' <summary>
        ''' A Nothing amount omits Amt; any assigned object, even an empty one, is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Amt", Type:=GetType(ActiveOrHistoricCurrencyAndAmount), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAmt As ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' The enum cannot be Nothing, so without the flag below this field just holds its zero
        ''' member and carries no meaning.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CdtDbtInd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtInd As CreditDebitCode
        ''' <summary>
        ''' XmlSerializer writes CdtDbtInd only when this flag is True and sets it when the element
        ''' is read; direct writes to objCdtDbtInd must raise it by hand.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtIndSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("Tp", Type:=GetType(InterestType1Choice), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As InterestType1Choice

        ''' <summary>
        ''' Each Rate3 in the collection becomes its own Rate element with no wrapper, so zero items
        ''' write no Rate at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Rate", Type:=GetType(Rate3), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRateCollection As Rate3Collection

        ''' <summary>
        ''' A Nothing period omits FrToDt, while an assigned object writes the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("FrToDt", Type:=GetType(DateTimePeriodDetails), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFrToDt As DateTimePeriodDetails

        <System.Xml.Serialization.XmlElementAttribute("Rsn", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRsn As [String]

        ''' <summary>
        ''' The properties are XmlIgnore so each value is serialized once, through its obj field.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' The first read creates an empty amount, so reading Amt on an entry without one
                ' adds an empty Amt element to later output; check objAmt to detect absence.
                If (Me.objAmt Is Nothing) Then
                    Me.objAmt = New ActiveOrHistoricCurrencyAndAmount
                End If
                Return Me.objAmt
            End Get
            Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
                Me.objAmt = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                ' Returns the stored enum even when not specified, so the zero member can mean
                ' either that direction or no direction; read objCdtDbtIndSpecified first.
                Return Me.objCdtDbtInd
            End Get
            Set(ByVal Value As CreditDebitCode)
                Me.objCdtDbtInd = Value
                ' Every assignment marks the indicator as present, so, for example, assigning the
                ' zero member writes that value instead of nothing. No property lowers the flag
                ' again.
                Me.objCdtDbtIndSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As InterestType1Choice
            Get
                ' Lazy creation here puts an empty InterestType1Choice into the object, which will
                ' then be written as an empty Tp element.
                If (Me.objTp Is Nothing) Then
                    Me.objTp = New InterestType1Choice
                End If
                Return Me.objTp
            End Get
            Set(ByVal Value As InterestType1Choice)
                Me.objTp = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RateCollection() As Rate3Collection
            Get
                ' An empty collection is created so callers can add rates at once, and since it
                ' writes no Rate elements until filled, this read does not change the output.
                If (Me.objRateCollection Is Nothing) Then
                    Me.objRateCollection = New Rate3Collection
                End If
                Return Me.objRateCollection
            End Get
            Set(ByVal Value As Rate3Collection)
                Me.objRateCollection = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property FrToDt() As DateTimePeriodDetails
            Get
                ' Reading FrToDt on an entry without a period attaches an empty period object that
                ' XmlSerializer will write.
                If (Me.objFrToDt Is Nothing) Then
                    Me.objFrToDt = New DateTimePeriodDetails
                End If
                Return Me.objFrToDt
            End Get
            Set(ByVal Value As DateTimePeriodDetails)
                Me.objFrToDt = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Rsn() As [String]
            Get
                ' Returns Nothing when no reason is held; no default string is created.
                Return Me.objRsn
            End Get
            Set(ByVal Value As [String])
                Me.objRsn = Value
            End Set
        End Property
    End Class
End Namespace
