' Holds totals for a group of entries as XML: a textual count, an optional sum, an optional net
' amount and an optional credit or debit indicator, in the camt.053.001.02 namespace.
' XmlSerializer writes only the obj fields. Each value-typed field has a paired Specified flag
' that decides whether its element appears, and each matching property setter sets that flag. Net
' amount and indicator are independent flags, so either can be written without the other.
Namespace camt_053_001_02

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="NumberAndSumOfTransactions2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class NumberAndSumOfTransactions2

        ''' <summary>
        ''' The count is free text: a Nothing value omits NbOfNtries, and no numeric check is made.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("NbOfNtries", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNbOfNtries As [String]

        ''' <summary>
        ''' The sum defaults to 0 and is written only when objSumSpecified is True, so a 0 held here
        ''' means nothing on its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Sum", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSum As Decimal
        ''' <summary>
        ''' XmlSerializer links this flag to objSum by the Specified suffix, writes Sum only when it
        ''' is True and sets it on reading a Sum element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSumSpecified As Boolean

        ''' <summary>
        ''' The net amount is stored as a Decimal without its sign; the direction is carried
        ''' separately by objCdtDbtInd.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TtlNetNtryAmt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTtlNetNtryAmt As Decimal
        ''' <summary>
        ''' Controls whether TtlNetNtryAmt is written, and is set when one is read. A net amount
        ''' assigned straight to objTtlNetNtryAmt without raising this flag is silently left out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTtlNetNtryAmtSpecified As Boolean

        ''' <summary>
        ''' The enum has no Nothing state, so before the setter runs this holds the enum's zero
        ''' member and is not written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CdtDbtInd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtInd As CreditDebitCode
        ''' <summary>
        ''' Gates the CdtDbtInd element the same way, and is kept separate from the amount flag, so
        ''' code that writes a net amount must set both.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtIndSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property NbOfNtries() As [String]
            Get
                Return Me.objNbOfNtries
            End Get
            Set(ByVal Value As [String])
                Me.objNbOfNtries = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Sum() As Decimal
            Get
                Return Me.objSum
            End Get
            Set(ByVal Value As Decimal)
                Me.objSum = Value
                ' Raising the flag on every assignment means a sum of 0 set through this property
                ' is written out as a real zero.
                Me.objSumSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TtlNetNtryAmt() As Decimal
            Get
                Return Me.objTtlNetNtryAmt
            End Get
            Set(ByVal Value As Decimal)
                Me.objTtlNetNtryAmt = Value
                ' For example, assigning 150.25 here writes TtlNetNtryAmt 150.25, but the
                ' direction element stays absent until CdtDbtInd is also assigned.
                Me.objTtlNetNtryAmtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return Me.objCdtDbtInd
            End Get
            Set(ByVal Value As CreditDebitCode)
                Me.objCdtDbtInd = Value
                ' Once raised, this flag stays True through the property; to drop the indicator,
                ' reset objCdtDbtIndSpecified directly.
                Me.objCdtDbtIndSpecified = True
            End Set
        End Property
    End Class

End Namespace
