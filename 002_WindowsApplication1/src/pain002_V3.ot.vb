' Models an OriginalTransactionReference13 record for XmlSerializer: amounts, three dates, payment
' type and method, mandate and remittance data, and the party, agent and account fields on the
' Dbtr and Cdtr sides. The serializer uses only the public fields, and every property is XmlIgnore
' and forwards to one field. Reference-typed properties create an empty object on first read. The
' three dates and PmtMtd are value types whose Specified flags, set by each setter, decide whether
' the element is written. Dates are stored as local time, and the Utc properties convert on each
' access.
Imports System.Xml.Serialization

<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="OriginalTransactionReference13", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class OriginalTransactionReference13
    ''' <summary>
    ''' Omitted from output while Nothing. IsNullable False on this and the other reference-typed
    ''' fields means null yields no element rather than an xsi:nil one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IntrBkSttlmAmt", GetType(ActiveOrHistoricCurrencyAndAmount), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __IntrBkSttlmAmt As ActiveOrHistoricCurrencyAndAmount
    <System.Xml.Serialization.XmlElementAttribute("Amt", GetType(AmountType3Choice), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Amt As AmountType3Choice
    ''' <summary>
    ''' DataType date makes the serializer write only the calendar date, dropping the time of day.
    ''' The DateTime.Now initializer gives every new instance a current local value, but that value
    ''' is only written once __IntrBkSttlmDtSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="IntrBkSttlmDt", DataType:="date", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __IntrBkSttlmDt As Date = DateTime.Now
    ''' <summary>
    ''' By XmlSerializer's naming convention, a member named after the field plus Specified controls
    ''' whether that field is written. This flag starts False, and deserialization sets it True when
    ''' the element is present. XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __IntrBkSttlmDtSpecified As Boolean
    ''' <summary>
    ''' Same pattern as IntrBkSttlmDt: it defaults to the construction time and is written only when
    ''' __ReqdColltnDtSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="ReqdColltnDt", DataType:="date", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __ReqdColltnDt As Date = DateTime.Now
    ''' <summary>
    ''' Paired with __ReqdColltnDt purely by name. If either is renamed, the pairing is lost and the
    ''' date, being a value type, is then always written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __ReqdColltnDtSpecified As Boolean
    ''' <summary>
    ''' Written only while __ReqdExctnDtSpecified is True; otherwise the initializer value is never
    ''' emitted.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="ReqdExctnDt", DataType:="date", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __ReqdExctnDt As Date = DateTime.Now
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __ReqdExctnDtSpecified As Boolean
    ''' <summary>
    ''' Uses PartyIdentification32, the same type as the Dbtr, Cdtr, UltmtDbtr and UltmtCdtr fields.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CdtrSchmeId", GetType(PartyIdentification32), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CdtrSchmeId As PartyIdentification32
    <System.Xml.Serialization.XmlElementAttribute("SttlmInf", GetType(SettlementInformation13), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __SttlmInf As SettlementInformation13
    <System.Xml.Serialization.XmlElementAttribute("PmtTpInf", GetType(PaymentTypeInformation22), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __PmtTpInf As PaymentTypeInformation22
    ''' <summary>
    ''' An enum field is never null, so without __PmtMtdSpecified the serializer would always write
    ''' it, even when it holds its default value.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="PmtMtd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __PmtMtd As PaymentMethod4Code
    ''' <summary>
    ''' Starts False, so PmtMtd is left out until the property setter runs or deserialization finds
    ''' a PmtMtd element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __PmtMtdSpecified As Boolean
    <System.Xml.Serialization.XmlElementAttribute("MndtRltdInf", GetType(MandateRelatedInformation6), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __MndtRltdInf As MandateRelatedInformation6
    <System.Xml.Serialization.XmlElementAttribute("RmtInf", GetType(RemittanceInformation5), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __RmtInf As RemittanceInformation5
    <System.Xml.Serialization.XmlElementAttribute("UltmtDbtr", GetType(PartyIdentification32), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __UltmtDbtr As PartyIdentification32
    ''' <summary>
    ''' The Dbtr-side fields come as party, account, agent and agent account, followed by the Cdtr
    ''' side in mirrored order. No Order is given in these attributes, so the serializer follows
    ''' declaration order, and moving a field moves its element in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Dbtr", GetType(PartyIdentification32), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Dbtr As PartyIdentification32
    <System.Xml.Serialization.XmlElementAttribute("DbtrAcct", GetType(CashAccount16), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DbtrAcct As CashAccount16
    <System.Xml.Serialization.XmlElementAttribute("DbtrAgt", GetType(BranchAndFinancialInstitutionIdentification4), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DbtrAgt As BranchAndFinancialInstitutionIdentification4
    <System.Xml.Serialization.XmlElementAttribute("DbtrAgtAcct", GetType(CashAccount16), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DbtrAgtAcct As CashAccount16
    <System.Xml.Serialization.XmlElementAttribute("CdtrAgt", GetType(BranchAndFinancialInstitutionIdentification4), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CdtrAgt As BranchAndFinancialInstitutionIdentification4
    <System.Xml.Serialization.XmlElementAttribute("CdtrAgtAcct", GetType(CashAccount16), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CdtrAgtAcct As CashAccount16
    <System.Xml.Serialization.XmlElementAttribute("Cdtr", GetType(PartyIdentification32), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Cdtr As PartyIdentification32
    <System.Xml.Serialization.XmlElementAttribute("CdtrAcct", GetType(CashAccount16), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CdtrAcct As CashAccount16
    <System.Xml.Serialization.XmlElementAttribute("UltmtCdtr", GetType(PartyIdentification32), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __UltmtCdtr As PartyIdentification32

    ''' <summary>
    ''' Reading this on a fresh instance stores an empty amount, so a later serialization writes an
    ''' empty IntrBkSttlmAmt element. Test __IntrBkSttlmAmt for Nothing when only checking presence,
    ''' and assign Nothing to drop the element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property IntrBkSttlmAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If Me.__IntrBkSttlmAmt Is Nothing Then
                Me.__IntrBkSttlmAmt = New ActiveOrHistoricCurrencyAndAmount()
            End If
            Return Me.__IntrBkSttlmAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            Me.__IntrBkSttlmAmt = value
        End Set
    End Property

    ''' <summary>
    ''' Same on-demand creation as IntrBkSttlmAmt: touching Amt adds an Amt element to the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Amt() As AmountType3Choice
        Get
            If Me.__Amt Is Nothing Then
                Me.__Amt = New AmountType3Choice()
            End If
            Return Me.__Amt
        End Get
        Set(ByVal value As AmountType3Choice)
            Me.__Amt = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the value unchanged and marks it for output. The getter returns the stored
    ''' value even while unspecified, so a read before any set yields the construction-time default
    ''' rather than signalling absence.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property IntrBkSttlmDt() As Date
        Get
            Return Me.__IntrBkSttlmDt
        End Get
        Set(ByVal value As Date)
            Me.__IntrBkSttlmDt = value
            ' Without this, an assigned date would still be left out of the XML.
            Me.__IntrBkSttlmDtSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' The field stays in local time: the getter converts to UTC on each read, and the setter
    ''' converts back to local before storing. On a machine at UTC+2, assigning 23:00 UTC stores
    ''' 01:00 local on the following day, so the date element written is one day later than the UTC
    ''' calendar day.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property IntrBkSttlmDtUtc() As Date
        Get
            ' ToUniversalTime treats a value of Kind Unspecified as local, so such a stored value
            ' is shifted by the machine's offset.
            Return Me.__IntrBkSttlmDt.ToUniversalTime()
        End Get
        Set(ByVal value As Date)
            ' ToLocalTime treats a value of Kind Unspecified as UTC, so a plain date passed here
            ' can move by the local offset before it is stored.
            Me.__IntrBkSttlmDt = value.ToLocalTime()
            Me.__IntrBkSttlmDtSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Marks the date as specified on every assignment, including reassigning the same value. The
    ''' property offers no way to clear it, so set __ReqdColltnDtSpecified to False directly to omit
    ''' the element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ReqdColltnDt() As Date
        Get
            Return Me.__ReqdColltnDt
        End Get
        Set(ByVal value As Date)
            Me.__ReqdColltnDt = value
            Me.__ReqdColltnDtSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Converts through UTC like IntrBkSttlmDtUtc, so the stored local value and its written date
    ''' can differ from the UTC day passed in.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ReqdColltnDtUtc() As Date
        Get
            Return Me.__ReqdColltnDt.ToUniversalTime()
        End Get
        Set(ByVal value As Date)
            Me.__ReqdColltnDt = value.ToLocalTime()
            Me.__ReqdColltnDtSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Assigning any value, even the current one, makes ReqdExctnDt appear in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ReqdExctnDt() As Date
        Get
            Return Me.__ReqdExctnDt
        End Get
        Set(ByVal value As Date)
            Me.__ReqdExctnDt = value
            Me.__ReqdExctnDtSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the same field as ReqdExctnDt, only converting between local time and UTC.
    ''' Either setter sets the Specified flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ReqdExctnDtUtc() As Date
        Get
            Return Me.__ReqdExctnDt.ToUniversalTime()
        End Get
        Set(ByVal value As Date)
            Me.__ReqdExctnDt = value.ToLocalTime()
            Me.__ReqdExctnDtSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Each PartyIdentification32 property creates its own separate object on demand. CdtrSchmeId
    ''' therefore never shares an object with Dbtr or Cdtr unless the caller assigns the same
    ''' instance.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CdtrSchmeId() As PartyIdentification32
        Get
            If Me.__CdtrSchmeId Is Nothing Then
                Me.__CdtrSchmeId = New PartyIdentification32()
            End If
            Return Me.__CdtrSchmeId
        End Get
        Set(ByVal value As PartyIdentification32)
            Me.__CdtrSchmeId = value
        End Set
    End Property

    ''' <summary>
    ''' The first read stores an empty SettlementInformation13, which is then written as an empty
    ''' SttlmInf element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SttlmInf() As SettlementInformation13
        Get
            If Me.__SttlmInf Is Nothing Then
                Me.__SttlmInf = New SettlementInformation13()
            End If
            Return Me.__SttlmInf
        End Get
        Set(ByVal value As SettlementInformation13)
            Me.__SttlmInf = value
        End Set
    End Property

    ''' <summary>
    ''' Created on demand so callers can set nested values directly, at the cost of always emitting
    ''' the element once read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PmtTpInf() As PaymentTypeInformation22
        Get
            If Me.__PmtTpInf Is Nothing Then
                Me.__PmtTpInf = New PaymentTypeInformation22()
            End If
            Return Me.__PmtTpInf
        End Get
        Set(ByVal value As PaymentTypeInformation22)
            Me.__PmtTpInf = value
        End Set
    End Property

    ''' <summary>
    ''' While unspecified, this returns the enum's default value, so the getter alone cannot tell
    ''' whether a method was set; check __PmtMtdSpecified for that.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PmtMtd() As PaymentMethod4Code
        Get
            Return Me.__PmtMtd
        End Get
        Set(ByVal value As PaymentMethod4Code)
            Me.__PmtMtd = value
            ' Marks the method for output; without it, the serializer skips PmtMtd whatever value
            ' was stored.
            Me.__PmtMtdSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Touching this property adds an MndtRltdInf element, even if it is left empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property MndtRltdInf() As MandateRelatedInformation6
        Get
            If Me.__MndtRltdInf Is Nothing Then
                Me.__MndtRltdInf = New MandateRelatedInformation6()
            End If
            Return Me.__MndtRltdInf
        End Get
        Set(ByVal value As MandateRelatedInformation6)
            Me.__MndtRltdInf = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a RemittanceInformation5 whose own lists are also created on demand, so a chained
    ''' call that adds a Ustrd line works on a new instance.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property RmtInf() As RemittanceInformation5
        Get
            If Me.__RmtInf Is Nothing Then
                Me.__RmtInf = New RemittanceInformation5()
            End If
            Return Me.__RmtInf
        End Get
        Set(ByVal value As RemittanceInformation5)
            Me.__RmtInf = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other party fields, UltmtDbtr is written only when non-null, and this getter makes
    ''' it non-null.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property UltmtDbtr() As PartyIdentification32
        Get
            If Me.__UltmtDbtr Is Nothing Then
                Me.__UltmtDbtr = New PartyIdentification32()
            End If
            Return Me.__UltmtDbtr
        End Get
        Set(ByVal value As PartyIdentification32)
            Me.__UltmtDbtr = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Dbtr() As PartyIdentification32
        Get
            If Me.__Dbtr Is Nothing Then
                Me.__Dbtr = New PartyIdentification32()
            End If
            Return Me.__Dbtr
        End Get
        Set(ByVal value As PartyIdentification32)
            Me.__Dbtr = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the four CashAccount16 fields holds an independent object, created separately on its
    ''' own first read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DbtrAcct() As CashAccount16
        Get
            If Me.__DbtrAcct Is Nothing Then
                Me.__DbtrAcct = New CashAccount16()
            End If
            Return Me.__DbtrAcct
        End Get
        Set(ByVal value As CashAccount16)
            Me.__DbtrAcct = value
        End Set
    End Property

    ''' <summary>
    ''' Created on demand, like CdtrAgt; both hold a BranchAndFinancialInstitutionIdentification4.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DbtrAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If Me.__DbtrAgt Is Nothing Then
                Me.__DbtrAgt = New BranchAndFinancialInstitutionIdentification4()
            End If
            Return Me.__DbtrAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me.__DbtrAgt = value
        End Set
    End Property

    ''' <summary>
    ''' Reading this, even just to inspect it, leaves a DbtrAgtAcct element in the next output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DbtrAgtAcct() As CashAccount16
        Get
            If Me.__DbtrAgtAcct Is Nothing Then
                Me.__DbtrAgtAcct = New CashAccount16()
            End If
            Return Me.__DbtrAgtAcct
        End Get
        Set(ByVal value As CashAccount16)
            Me.__DbtrAgtAcct = value
        End Set
    End Property

    ''' <summary>
    ''' Assign Nothing to remove an element created by an earlier read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CdtrAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If Me.__CdtrAgt Is Nothing Then
                Me.__CdtrAgt = New BranchAndFinancialInstitutionIdentification4()
            End If
            Return Me.__CdtrAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me.__CdtrAgt = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CdtrAgtAcct() As CashAccount16
        Get
            If Me.__CdtrAgtAcct Is Nothing Then
                Me.__CdtrAgtAcct = New CashAccount16()
            End If
            Return Me.__CdtrAgtAcct
        End Get
        Set(ByVal value As CashAccount16)
            Me.__CdtrAgtAcct = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cdtr() As PartyIdentification32
        Get
            If Me.__Cdtr Is Nothing Then
                Me.__Cdtr = New PartyIdentification32()
            End If
            Return Me.__Cdtr
        End Get
        Set(ByVal value As PartyIdentification32)
            Me.__Cdtr = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CdtrAcct() As CashAccount16
        Get
            If Me.__CdtrAcct Is Nothing Then
                Me.__CdtrAcct = New CashAccount16()
            End If
            Return Me.__CdtrAcct
        End Get
        Set(ByVal value As CashAccount16)
            Me.__CdtrAcct = value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same rule as the other on-demand getters: any read makes the UltmtCdtr element
    ''' appear.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property UltmtCdtr() As PartyIdentification32
        Get
            If Me.__UltmtCdtr Is Nothing Then
                Me.__UltmtCdtr = New PartyIdentification32()
            End If
            Return Me.__UltmtCdtr
        End Get
        Set(ByVal value As PartyIdentification32)
            Me.__UltmtCdtr = value
        End Set
    End Property

End Class
