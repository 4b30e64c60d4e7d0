Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Xml.Schema


Namespace camt_054_001_02


''' <summary>
''' Batch summary with a message id, a payment-information id, a transaction count, a total amount
''' and a credit/debit indicator; the serializer writes its elements in field order: MsgId,
''' PmtInfId, NbOfTxs, TtlAmt, CdtDbtInd.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BatchInformation2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class BatchInformation2
    
    ''' <summary>
    ''' The serializer works from these public fields, not from the properties below; each field's
    ''' ElementName gives the XML tag, and IsNullable false means a Nothing value is left out rather
    ''' than written with xsi:nil.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="MsgId", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __MsgId As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="PmtInfId", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __PmtInfId As String
    
    ''' <summary>
    ''' The transaction count is held and written as text, so no numeric range or format is checked
    ''' here; whatever string is assigned goes into the element as it is.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="NbOfTxs", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __NbOfTxs As String
    
    ''' <summary>
    ''' Holds a child object; if it stays Nothing the TtlAmt element is left out, but reading the
    ''' TtlAmt property below creates an empty instance, and after that an element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="TtlAmt", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __TtlAmt As ActiveOrHistoricCurrencyAndAmount
    
    ''' <summary>
    ''' CreditDebitCode is a value type, so this field always has a value even when no indicator was
    ''' read; the flag below is what tells the serializer whether the element counts as present.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CdtDbtInd As CreditDebitCode
    
    ''' <summary>
    ''' XmlSerializer pairs a Boolean named after a member plus Specified with that member: when
    ''' False the CdtDbtInd element is not written, and on reading the serializer sets it True if
    ''' the element was present, so code should check the flag before trusting the field.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CdtDbtIndSpecified As Boolean
    
    ''' <summary>
    ''' The properties carry XmlIgnore so the serializer does not emit each value a second time
    ''' under the property name; they only pass through to the underscore fields.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MsgId() As String
        Get
            Return Me.__MsgId
        End Get
        Set
            Me.__MsgId = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PmtInfId() As String
        Get
            Return Me.__PmtInfId
        End Get
        Set
            Me.__PmtInfId = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NbOfTxs() As String
        Get
            Return Me.__NbOfTxs
        End Get
        Set
            Me.__NbOfTxs = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TtlAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            ' Lazy creation means reading TtlAmt always returns an object, never Nothing, but it
            ' also changes what gets serialized: just reading the property turns an absent element
            ' into an empty TtlAmt element on the next write.
            If (Me.__TtlAmt Is Nothing) Then
                Me.__TtlAmt = New ActiveOrHistoricCurrencyAndAmount()
            End If
            Return Me.__TtlAmt
        End Get
        Set
            Me.__TtlAmt = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CdtDbtInd() As CreditDebitCode
        Get
            Return Me.__CdtDbtInd
        End Get
        Set
            Me.__CdtDbtInd = value
            ' Any assignment through the property, even of the type's default value, marks the
            ' indicator as present; assigning the field directly leaves the flag as it was, so
            ' code that writes the field must set the flag itself or the element is dropped.
            Me.__CdtDbtIndSpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Security identifier in a named scheme: a type string plus an id string, both plain text and each
''' left out of the XML when Nothing.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AlternateSecurityIdentification2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class AlternateSecurityIdentification2
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Tp As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Id As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Tp() As String
        Get
            Return Me.__Tp
        End Get
        Set
            Me.__Tp = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Id() As String
        Get
            Return Me.__Id
        End Get
        Set
            Me.__Id = value
        End Set
    End Property
End Class

''' <summary>
''' Account identifier holding either an IBAN string or an Othr structure; the class does not limit
''' itself to one of them, and both elements are written if both fields are filled.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountIdentification4Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class AccountIdentification4Choice
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="IBAN", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __IBAN As String
    
    ''' <summary>
    ''' An Othr child that stays Nothing means no Othr element, which is how the IBAN form is chosen
    ''' when writing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(GenericAccountIdentification1), ElementName:="Othr", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Othr As GenericAccountIdentification1
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property IBAN() As String
        Get
            Return Me.__IBAN
        End Get
        Set
            Me.__IBAN = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Othr() As GenericAccountIdentification1
        Get
            ' Reading Othr creates an empty GenericAccountIdentification1, so checking this
            ' property to see which form a parsed account uses makes an Othr element appear next
            ' to the IBAN on output; test the __Othr field for Nothing instead.
            If (Me.__Othr Is Nothing) Then
                Me.__Othr = New GenericAccountIdentification1()
            End If
            Return Me.__Othr
        End Get
        Set
            Me.__Othr = value
        End Set
    End Property
End Class

''' <summary>
''' Identifier with its issuer, both free text; either one is left out of the XML when Nothing.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericIdentification3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class GenericIdentification3
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Id As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Issr As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Id() As String
        Get
            Return Me.__Id
        End Get
        Set
            Me.__Id = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Issr() As String
        Get
            Return Me.__Issr
        End Get
        Set
            Me.__Issr = value
        End Set
    End Property
End Class

''' <summary>
''' Either a calendar date or a full timestamp; each has its own Specified flag, and only the
''' members whose flag is True are written, so setting exactly one of the properties chooses the
''' form.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DateAndDateTimeChoice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class DateAndDateTimeChoice
    
    ''' <summary>
    ''' DataType date makes the serializer write only the yyyy-MM-dd part of the DateTime, so any
    ''' time of day in this field is lost on output and comes back as midnight when read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Dt", IsNullable:=false, DataType:="date", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Dt As DateTime
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __DtSpecified As Boolean
    
    ''' <summary>
    ''' DataType dateTime writes the full timestamp; how the zone offset appears depends on the
    ''' DateTime Kind held in the field.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="DtTm", IsNullable:=false, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __DtTm As DateTime
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __DtTmSpecified As Boolean
    
    ''' <summary>
    ''' Setting Dt or DtUtc raises DtSpecified; neither setter clears DtTmSpecified, so the other
    ''' form is still written if it was set before.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Dt() As DateTime
        Get
            Return Me.__Dt
        End Get
        Set
            Me.__Dt = value
            Me.__DtSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' UTC view of the stored date: the getter converts the local value on each read, so the field
    ''' itself always holds local time when written through this property.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DtUtc() As DateTime
        Get
            Return Me.__Dt.ToUniversalTime
        End Get
        Set
            ' The value is turned into local time before storing; since only the date part is
            ' serialized, the day can shift, e.g. 23:30 UTC set on a machine at UTC+2 is stored as
            ' 01:30 local and written as the next calendar day.
            Me.__Dt = value.ToLocalTime
            Me.__DtSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DtTm() As DateTime
        Get
            Return Me.__DtTm
        End Get
        Set
            Me.__DtTm = value
            Me.__DtTmSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Same conversion as DtUtc but for the full timestamp: a value given as 12:00 UTC on a machine
    ''' at UTC+2 is stored as 14:00 local and read back through this getter as 12:00 UTC.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DtTmUtc() As DateTime
        Get
            Return Me.__DtTm.ToUniversalTime
        End Get
        Set
            ' ToLocalTime treats a DateTime with Kind Unspecified as UTC, so a plain unmarked time
            ' assigned here is shifted by the local offset.
            Me.__DtTm = value.ToLocalTime
            Me.__DtTmSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Starts both fields at the current local time instead of the DateTime minimum, so a getter
    ''' read before any assignment returns the construction time.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' These assignments go to the fields, not the properties, so the Specified flags stay
        ' False and a freshly built object writes neither Dt nor DtTm until one is set through a
        ' property.
        Me.__Dt = System.DateTime.Now
        Me.__DtTm = System.DateTime.Now
    End Sub
End Class

''' <summary>
''' Type of a referenced document: a code-or-proprietary choice object plus an optional issuer
''' string.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReferredDocumentType2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ReferredDocumentType2
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ReferredDocumentType1Choice), ElementName:="CdOrPrtry", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CdOrPrtry As ReferredDocumentType1Choice
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Issr As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CdOrPrtry() As ReferredDocumentType1Choice
        Get
            ' As in the other classes, reading CdOrPrtry creates an empty choice object that is
            ' then written as an empty CdOrPrtry element.
            If (Me.__CdOrPrtry Is Nothing) Then
                Me.__CdOrPrtry = New ReferredDocumentType1Choice()
            End If
            Return Me.__CdOrPrtry
        End Get
        Set
            Me.__CdOrPrtry = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Issr() As String
        Get
            Return Me.__Issr
        End Get
        Set
            Me.__Issr = value
        End Set
    End Property
End Class

''' <summary>
''' Clearing-system membership: which clearing system, as a child choice object, and the member id
''' within it as text.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ClearingSystemMemberIdentification2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ClearingSystemMemberIdentification2
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ClearingSystemIdentification2Choice), ElementName:="ClrSysId", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ClrSysId As ClearingSystemIdentification2Choice
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="MmbId", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __MmbId As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ClrSysId() As ClearingSystemIdentification2Choice
        Get
            ' Reading ClrSysId to check for a clearing system creates one, so code that only wants
            ' the member id should leave this property unread or the output gains an empty
            ' ClrSysId element.
            If (Me.__ClrSysId Is Nothing) Then
                Me.__ClrSysId = New ClearingSystemIdentification2Choice()
            End If
            Return Me.__ClrSysId
        End Get
        Set
            Me.__ClrSysId = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MmbId() As String
        Get
            Return Me.__MmbId
        End Get
        Set
            Me.__MmbId = value
        End Set
    End Property
End Class

''' <summary>
''' Quantity of a financial instrument given as a unit count, a face amount or an amortised value;
''' each is a Decimal with its own Specified flag, and every flagged member is written, so the
''' setters alone decide which of the three appear.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="FinancialInstrumentQuantityChoice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class FinancialInstrumentQuantityChoice
    
    ''' <summary>
    ''' DataType decimal writes the value in invariant XML number form with a dot separator,
    ''' whatever the current culture.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Unit", IsNullable:=false, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Unit As Decimal
    
    ''' <summary>
    ''' Decimal cannot be Nothing, so an unset Unit reads as 0; this flag is what tells a real zero
    ''' apart from an absent element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __UnitSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="FaceAmt", IsNullable:=false, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FaceAmt As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FaceAmtSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="AmtsdVal", IsNullable:=false, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __AmtsdVal As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __AmtsdValSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Unit() As Decimal
        Get
            Return Me.__Unit
        End Get
        Set
            Me.__Unit = value
            ' After a read, a member of the XML that was missing leaves its flag False and its
            ' value 0, while an element holding 0 sets the flag True; setting any value here marks
            ' Unit as present.
            Me.__UnitSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FaceAmt() As Decimal
        Get
            Return Me.__FaceAmt
        End Get
        Set
            Me.__FaceAmt = value
            Me.__FaceAmtSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AmtsdVal() As Decimal
        Get
            Return Me.__AmtsdVal
        End Get
        Set
            Me.__AmtsdVal = value
            ' Setting AmtsdVal does not clear the Unit or FaceAmt flags, so switching forms means
            ' setting the old flag back to False.
            Me.__AmtsdValSpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Cash account built from an id choice, an account type, a currency string, a name, an owner party
''' and a servicing institution; every child of class type is created on first read through its
''' property.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashAccount20", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class CashAccount20
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AccountIdentification4Choice), ElementName:="Id", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Id As AccountIdentification4Choice
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CashAccountType2), ElementName:="Tp", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Tp As CashAccountType2
    
    ''' <summary>
    ''' Currency code stored as plain text; no length or letter check is made here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ccy", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Ccy As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Nm As String
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PartyIdentification32), ElementName:="Ownr", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Ownr As PartyIdentification32
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="Svcr", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Svcr As BranchAndFinancialInstitutionIdentification4
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Id() As AccountIdentification4Choice
        Get
            ' Most code reaches the account id through Id, so it is usually created here; an
            ' account built in code and never given an id writes an empty Id element once this
            ' getter has run.
            If (Me.__Id Is Nothing) Then
                Me.__Id = New AccountIdentification4Choice()
            End If
            Return Me.__Id
        End Get
        Set
            Me.__Id = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Tp() As CashAccountType2
        Get
            If (Me.__Tp Is Nothing) Then
                Me.__Tp = New CashAccountType2()
            End If
            Return Me.__Tp
        End Get
        Set
            Me.__Tp = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Ccy() As String
        Get
            Return Me.__Ccy
        End Get
        Set
            Me.__Ccy = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Nm() As String
        Get
            Return Me.__Nm
        End Get
        Set
            Me.__Nm = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Ownr() As PartyIdentification32
        Get
            ' Reading Ownr or Svcr only to look at them still creates and later writes them;
            ' checking the __Ownr and __Svcr fields avoids adding empty owner or servicer
            ' elements.
            If (Me.__Ownr Is Nothing) Then
                Me.__Ownr = New PartyIdentification32()
            End If
            Return Me.__Ownr
        End Get
        Set
            Me.__Ownr = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Svcr() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__Svcr Is Nothing) Then
                Me.__Svcr = New BranchAndFinancialInstitutionIdentification4()
            End If
            Return Me.__Svcr
        End Get
        Set
            Me.__Svcr = value
        End Set
    End Property
End Class

''' <summary>
''' Financial institution identifier with an optional branch; both are child objects, and reading
''' either property creates it.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BranchAndFinancialInstitutionIdentification4", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class BranchAndFinancialInstitutionIdentification4
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(FinancialInstitutionIdentification7), ElementName:="FinInstnId", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FinInstnId As FinancialInstitutionIdentification7
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchData2), ElementName:="BrnchId", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __BrnchId As BranchData2
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FinInstnId() As FinancialInstitutionIdentification7
        Get
            If (Me.__FinInstnId Is Nothing) Then
                Me.__FinInstnId = New FinancialInstitutionIdentification7()
            End If
            Return Me.__FinInstnId
        End Get
        Set
            Me.__FinInstnId = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BrnchId() As BranchData2
        Get
            ' Reading BrnchId on an institution parsed without a branch adds an empty BrnchId
            ' element when the object is written again.
            If (Me.__BrnchId Is Nothing) Then
                Me.__BrnchId = New BranchData2()
            End If
            Return Me.__BrnchId
        End Get
        Set
            Me.__BrnchId = value
        End Set
    End Property
End Class

''' <summary>
''' Page position of a message: the page number as text and a Boolean marking the last page.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Pagination", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class Pagination
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="PgNb", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __PgNb As String
    
    ''' <summary>
    ''' DataType boolean writes true or false; on reading, the serializer also accepts 1 and 0 as
    ''' XML Schema allows.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="LastPgInd", IsNullable:=false, DataType:="boolean", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __LastPgInd As Boolean
    
    ''' <summary>
    ''' Without this flag the Boolean would read as False both when the last-page indicator said
    ''' false and when it was missing; the flag separates the two and decides whether LastPgInd is
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __LastPgIndSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PgNb() As String
        Get
            Return Me.__PgNb
        End Get
        Set
            Me.__PgNb = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property LastPgInd() As Boolean
        Get
            Return Me.__LastPgInd
        End Get
        Set
            Me.__LastPgInd = value
            ' Assigning False through the property still writes a LastPgInd element holding false,
            ' because the flag is set whatever the value.
            Me.__LastPgIndSpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Rate with a rate type choice and a validity range of currency amounts; both are child objects
''' created when first read through their properties.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Rate3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class Rate3
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RateType4Choice), ElementName:="Tp", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Tp As RateType4Choice
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CurrencyAndAmountRange2), ElementName:="VldtyRg", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __VldtyRg As CurrencyAndAmountRange2
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Tp() As RateType4Choice
        Get
            If (Me.__Tp Is Nothing) Then
                Me.__Tp = New RateType4Choice()
            End If
            Return Me.__Tp
        End Get
        Set
            Me.__Tp = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property VldtyRg() As CurrencyAndAmountRange2
        Get
            ' Reading VldtyRg on a rate that had no validity range adds an empty VldtyRg element
            ' on the next write.
            If (Me.__VldtyRg Is Nothing) Then
                Me.__VldtyRg = New CurrencyAndAmountRange2()
            End If
            Return Me.__VldtyRg
        End Get
        Set
            Me.__VldtyRg = value
        End Set
    End Property
End Class

''' <summary>
''' Bank transaction code given as a domain structure, a proprietary structure or both; each is a
''' child object, and each is written when its field is not Nothing.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankTransactionCodeStructure4", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class BankTransactionCodeStructure4
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BankTransactionCodeStructure5), ElementName:="Domn", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Domn As BankTransactionCodeStructure5
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ProprietaryBankTransactionCodeStructure1), ElementName:="Prtry", IsNullable:=false, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Prtry As ProprietaryBankTransactionCodeStructure1
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Domn() As BankTransactionCodeStructure5
        Get
            If (Me.__Domn Is Nothing) Then
                Me.__Domn = New BankTransactionCodeStructure5()
            End If
            Return Me.__Domn
        End Get
        Set
            Me.__Domn = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Prtry() As ProprietaryBankTransactionCodeStructure1
        Get
            ' Reading Prtry to test whether a proprietary code exists always creates one; compare
            ' __Prtry with Nothing instead to keep the output unchanged.
            If (Me.__Prtry Is Nothing) Then
                Me.__Prtry = New ProprietaryBankTransactionCodeStructure1()
            End If
            Return Me.__Prtry
        End Get
        Set
            Me.__Prtry = value
        End Set
    End Property
End Class

''' <summary>
''' Family code with its sub-family code, both held as text and each left out of the XML when
''' Nothing.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankTransactionCodeStructure6", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class BankTransactionCodeStructure6
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Cd As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="SubFmlyCd", IsNullable:=false, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __SubFmlyCd As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Cd() As String
        Get
            Return Me.__Cd
        End Get
        Set
            Me.__Cd = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SubFmlyCd() As String
        Get
            Return Me.__SubFmlyCd
        End Get
        Set
            Me.__SubFmlyCd = value
        End Set
    End Property
End Class

End Namespace
