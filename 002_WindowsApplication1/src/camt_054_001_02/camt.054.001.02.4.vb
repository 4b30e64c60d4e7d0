' Maps part of the camt.054.001.02 XML schema onto classes that
' System.Xml.Serialization.XmlSerializer reads and writes, with Document as the root element that
' wraps the whole notification. Each class keeps its data in public double-underscore fields, and
' their XmlElement attributes fix the element name, the camt namespace and the qualified form. The
' same-named public properties are marked XmlIgnore, so the serializer only ever sees the fields
' while application code uses the properties. Getters of object-typed properties create an empty
' child on first read, so nested paths can be filled without null checks. Setters of value-typed
' properties also raise a matching Specified flag, which the serializer checks before writing that
' element.
Imports System.Xml.Serialization

Namespace camt_054_001_02

''' <summary>
''' Holds an identifier with an optional scheme name and issuer. The class-level XmlType gives it
''' that type name in the camt namespace, and EditorBrowsable Advanced hides it from default
''' IntelliSense lists.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericOrganisationIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class GenericOrganisationIdentification1
    
    ''' <summary>
    ''' With IsNullable false, a Nothing Id writes no element at all rather than an xsi:nil element.
    ''' On read, the field stays Nothing when the element is absent.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Id As String
    
    ''' <summary>
    ''' The type argument tells the serializer which class to create for an SchmeNm element when it
    ''' reads one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SchmeNm", GetType(OrganisationIdentificationSchemeName1Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __SchmeNm As OrganisationIdentificationSchemeName1Choice
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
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
    Public Property SchmeNm() As OrganisationIdentificationSchemeName1Choice
        Get
            ' On first read of SchmeNm, a new empty instance is stored in the field. Any later
            ' serialization then writes an SchmeNm element even if nothing was filled in. To test
            ' whether the element is present without creating it, check __SchmeNm directly.
            If (Me.__SchmeNm Is Nothing) Then
                Me.__SchmeNm = New OrganisationIdentificationSchemeName1Choice
            End If
            Return Me.__SchmeNm
        End Get
        Set
            ' Assigning Nothing clears the element, but reading the property again before
            ' serializing recreates an empty instance.
            Me.__SchmeNm = value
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
''' Pairs a free-text type with a full party identification. Both are optional: a field left as
''' Nothing is omitted from output.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryParty2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ProprietaryParty2
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Tp As String
    
    <System.Xml.Serialization.XmlElementAttribute("Pty", GetType(PartyIdentification32), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Pty As PartyIdentification32
    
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
    Public Property Pty() As PartyIdentification32
        Get
            ' This has the same lazy creation as the other object getters. Reading Pty to inspect
            ' it makes an empty Pty element appear in the next serialized output.
            If (Me.__Pty Is Nothing) Then
                Me.__Pty = New PartyIdentification32
            End If
            Return Me.__Pty
        End Get
        Set
            Me.__Pty = value
        End Set
    End Property
End Class

''' <summary>
''' Describes one charge through its amounts, credit or debit direction, charge type, rate, bearer,
''' the charging institution and the tax on it. Enum and decimal fields cannot be Nothing, so each
''' one has a Specified companion that decides whether it is written.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ChargesInformation6", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ChargesInformation6
    
    ''' <summary>
    ''' Both amount fields share the ActiveOrHistoricCurrencyAndAmount type. Each is written only
    ''' when its own field is non-null.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TtlChrgsAndTaxAmt", GetType(ActiveOrHistoricCurrencyAndAmount), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __TtlChrgsAndTaxAmt As ActiveOrHistoricCurrencyAndAmount
    
    <System.Xml.Serialization.XmlElementAttribute("Amt", GetType(ActiveOrHistoricCurrencyAndAmount), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Amt As ActiveOrHistoricCurrencyAndAmount
    
    ''' <summary>
    ''' Because the field is an enum, it always holds some value, its default being the enum's zero
    ''' value. Whether it is serialized depends only on __CdtDbtIndSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CdtDbtInd As CreditDebitCode
    
    ''' <summary>
    ''' XmlSerializer pairs this flag with __CdtDbtInd by name (member name plus Specified). While
    ''' the flag is False, the element is left out on write. The serializer sets the flag when the
    ''' element is present on read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CdtDbtIndSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("Tp", GetType(ChargeType2Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Tp As ChargeType2Choice
    
    ''' <summary>
    ''' DataType decimal writes the value as an xs:decimal. The default 0 stays unwritten until the
    ''' Rate setter runs, so setting Rate = 0 explicitly does emit a Rate element holding 0.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rate", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Rate As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RateSpecified As Boolean
    
    ''' <summary>
    ''' Like CdtDbtInd, Br is written only when __BrSpecified is True. Its default enum value is
    ''' never emitted by itself.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Br", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Br As ChargeBearerType1Code
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __BrSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("Pty", GetType(BranchAndFinancialInstitutionIdentification4), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Pty As BranchAndFinancialInstitutionIdentification4
    
    <System.Xml.Serialization.XmlElementAttribute("Tax", GetType(TaxCharges2), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Tax As TaxCharges2
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TtlChrgsAndTaxAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            ' This and the other amount getters lazily create an empty amount object. Reading
            ' TtlChrgsAndTaxAmt only to check it therefore adds an empty element to the output.
            If (Me.__TtlChrgsAndTaxAmt Is Nothing) Then
                Me.__TtlChrgsAndTaxAmt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return Me.__TtlChrgsAndTaxAmt
        End Get
        Set
            Me.__TtlChrgsAndTaxAmt = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If (Me.__Amt Is Nothing) Then
                Me.__Amt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return Me.__Amt
        End Get
        Set
            Me.__Amt = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CdtDbtInd() As CreditDebitCode
        Get
            Return Me.__CdtDbtInd
        End Get
        Set
            ' Every assignment raises the flag, even one that assigns the default value, and
            ' nothing in this class lowers it again. To drop the element after setting it, assign
            ' False to __CdtDbtIndSpecified directly.
            Me.__CdtDbtInd = value
            Me.__CdtDbtIndSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Tp() As ChargeType2Choice
        Get
            If (Me.__Tp Is Nothing) Then
                Me.__Tp = New ChargeType2Choice
            End If
            Return Me.__Tp
        End Get
        Set
            Me.__Tp = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Rate() As Decimal
        Get
            Return Me.__Rate
        End Get
        Set
            Me.__Rate = value
            ' Setting the flag here ties presence in the XML to whether the setter was called, not
            ' to whether the rate is non-zero.
            Me.__RateSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Br() As ChargeBearerType1Code
        Get
            Return Me.__Br
        End Get
        Set
            Me.__Br = value
            ' The flag stays True for the lifetime of the object once Br is assigned through the
            ' property.
            Me.__BrSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Pty() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__Pty Is Nothing) Then
                ' The Pty element's content is an institution identification, unlike
                ' ProprietaryParty2, whose Pty holds a party identification.
                Me.__Pty = New BranchAndFinancialInstitutionIdentification4
            End If
            Return Me.__Pty
        End Get
        Set
            Me.__Pty = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Tax() As TaxCharges2
        Get
            If (Me.__Tax Is Nothing) Then
                ' Reading Tax creates an empty TaxCharges2, so a charge that has no tax should
                ' leave this property unread before serialization.
                Me.__Tax = New TaxCharges2
            End If
            Return Me.__Tax
        End Get
        Set
            Me.__Tax = value
        End Set
    End Property
End Class

''' <summary>
''' Says where remittance information is sent: an identifier, a delivery method, and either an
''' electronic address or a postal name and address. Nothing here stops both kinds of address from
''' being set together. The serializer writes each one that is non-null.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="RemittanceLocation2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class RemittanceLocation2
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="RmtId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RmtId As String
    
    ''' <summary>
    ''' Written only while __RmtLctnMtdSpecified is True, and that flag is raised by the RmtLctnMtd
    ''' setter.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="RmtLctnMtd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RmtLctnMtd As RemittanceLocationMethod2Code
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RmtLctnMtdSpecified As Boolean
    
    ''' <summary>
    ''' This is a plain string, so unlike the postal address it has no lazy creation. When it is
    ''' Nothing, it is simply omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="RmtLctnElctrncAdr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RmtLctnElctrncAdr As String
    
    <System.Xml.Serialization.XmlElementAttribute("RmtLctnPstlAdr", GetType(NameAndAddress10), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RmtLctnPstlAdr As NameAndAddress10
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RmtId() As String
        Get
            Return Me.__RmtId
        End Get
        Set
            Me.__RmtId = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RmtLctnMtd() As RemittanceLocationMethod2Code
        Get
            Return Me.__RmtLctnMtd
        End Get
        Set
            Me.__RmtLctnMtd = value
            ' Raising the flag on assignment means any value set through the property, including
            ' the enum default, is serialized.
            Me.__RmtLctnMtdSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RmtLctnElctrncAdr() As String
        Get
            Return Me.__RmtLctnElctrncAdr
        End Get
        Set
            Me.__RmtLctnElctrncAdr = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RmtLctnPstlAdr() As NameAndAddress10
        Get
            ' This getter creates an empty NameAndAddress10 on first read, which then serializes
            ' as an empty RmtLctnPstlAdr element.
            If (Me.__RmtLctnPstlAdr Is Nothing) Then
                Me.__RmtLctnPstlAdr = New NameAndAddress10
            End If
            Return Me.__RmtLctnPstlAdr
        End Get
        Set
            Me.__RmtLctnPstlAdr = value
        End Set
    End Property
End Class

''' <summary>
''' Describes a tax amount by its rate, the taxable base, the total, and any number of detail
''' records. Rate uses a Specified flag, and the amounts use lazily created objects.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxAmount1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class TaxAmount1
    
    ''' <summary>
    ''' Rate is omitted until the Rate setter raises __RateSpecified. Leaving it unset means no Rate
    ''' element is written, which differs from a written rate of 0.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rate", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Rate As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RateSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("TaxblBaseAmt", GetType(ActiveOrHistoricCurrencyAndAmount), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __TaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount
    
    <System.Xml.Serialization.XmlElementAttribute("TtlAmt", GetType(ActiveOrHistoricCurrencyAndAmount), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __TtlAmt As ActiveOrHistoricCurrencyAndAmount
    
    ''' <summary>
    ''' XmlElement on this collection-typed field writes each item as its own Dtls element directly
    ''' inside the parent, with no wrapper element. On read, repeated Dtls elements are gathered
    ''' into the same collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Dtls", GetType(TaxRecordDetails1), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __DtlsCollection As TaxRecordDetails1Collection
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Rate() As Decimal
        Get
            Return Me.__Rate
        End Get
        Set
            Me.__Rate = value
            ' The flag stays raised after any assignment. Clearing it requires writing
            ' __RateSpecified.
            Me.__RateSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If (Me.__TaxblBaseAmt Is Nothing) Then
                Me.__TaxblBaseAmt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return Me.__TaxblBaseAmt
        End Get
        Set
            Me.__TaxblBaseAmt = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TtlAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            ' Reading TtlAmt creates an empty amount object, so an amount meant to stay absent
            ' should not be read through this property before serializing.
            If (Me.__TtlAmt Is Nothing) Then
                Me.__TtlAmt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return Me.__TtlAmt
        End Get
        Set
            Me.__TtlAmt = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DtlsCollection() As TaxRecordDetails1Collection
        Get
            ' Unlike the single-object getters, lazily creating the collection adds no output
            ' while it holds no items. Callers can therefore add detail records through
            ' DtlsCollection without preparing the field first.
            If (Me.__DtlsCollection Is Nothing) Then
                Me.__DtlsCollection = New TaxRecordDetails1Collection
            End If
            Return Me.__DtlsCollection
        End Get
        Set
            Me.__DtlsCollection = value
        End Set
    End Property
End Class

''' <summary>
''' Models a range as one of several alternatives: a lower bound, an upper bound, both bounds, an
''' equal amount or a not-equal amount. The class itself does not limit how many alternatives are
''' set. The serializer writes each one whose field is non-null or whose Specified flag is True.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ImpliedCurrencyAmountRangeChoice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ImpliedCurrencyAmountRangeChoice
    
    <System.Xml.Serialization.XmlElementAttribute("FrAmt", GetType(AmountRangeBoundary1), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FrAmt As AmountRangeBoundary1
    
    <System.Xml.Serialization.XmlElementAttribute("ToAmt", GetType(AmountRangeBoundary1), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ToAmt As AmountRangeBoundary1
    
    <System.Xml.Serialization.XmlElementAttribute("FrToAmt", GetType(FromToAmountRange), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FrToAmt As FromToAmountRange
    
    ''' <summary>
    ''' The value-typed alternatives have Specified flags. Without them, an unset EQAmt or NEQAmt
    ''' would be indistinguishable from 0 and would always be written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="EQAmt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __EQAmt As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __EQAmtSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="NEQAmt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __NEQAmt As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __NEQAmtSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FrAmt() As AmountRangeBoundary1
        Get
            ' Reading FrAmt, ToAmt or FrToAmt to see which alternative is in use instantiates it
            ' and adds it to the output. To inspect the alternatives without that side effect,
            ' check the underlying fields instead.
            If (Me.__FrAmt Is Nothing) Then
                Me.__FrAmt = New AmountRangeBoundary1
            End If
            Return Me.__FrAmt
        End Get
        Set
            Me.__FrAmt = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ToAmt() As AmountRangeBoundary1
        Get
            If (Me.__ToAmt Is Nothing) Then
                Me.__ToAmt = New AmountRangeBoundary1
            End If
            Return Me.__ToAmt
        End Get
        Set
            Me.__ToAmt = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FrToAmt() As FromToAmountRange
        Get
            If (Me.__FrToAmt Is Nothing) Then
                ' FrToAmt holds both bounds in one object, separate from the FrAmt and ToAmt
                ' fields. Filling it does not touch those fields.
                Me.__FrToAmt = New FromToAmountRange
            End If
            Return Me.__FrToAmt
        End Get
        Set
            Me.__FrToAmt = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EQAmt() As Decimal
        Get
            Return Me.__EQAmt
        End Get
        Set
            Me.__EQAmt = value
            ' Setting EQAmt raises only its own flag and does not lower __NEQAmtSpecified.
            ' Selecting one alternative therefore leaves any previously chosen one in place.
            Me.__EQAmtSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NEQAmt() As Decimal
        Get
            Return Me.__NEQAmt
        End Get
        Set
            Me.__NEQAmt = value
            Me.__NEQAmtSpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Pairs a tax period with an amount. Instances are stored in TaxAmount1's Dtls collection and
''' written as repeated Dtls elements.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxRecordDetails1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class TaxRecordDetails1
    
    <System.Xml.Serialization.XmlElementAttribute("Prd", GetType(TaxPeriod1), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Prd As TaxPeriod1
    
    <System.Xml.Serialization.XmlElementAttribute("Amt", GetType(ActiveOrHistoricCurrencyAndAmount), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Amt As ActiveOrHistoricCurrencyAndAmount
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Prd() As TaxPeriod1
        Get
            ' Reading Prd creates a TaxPeriod1, whose constructor fills __Yr with the current
            ' time. Yr is still not written unless it is later assigned.
            If (Me.__Prd Is Nothing) Then
                Me.__Prd = New TaxPeriod1
            End If
            Return Me.__Prd
        End Get
        Set
            Me.__Prd = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If (Me.__Amt Is Nothing) Then
                Me.__Amt = New ActiveOrHistoricCurrencyAndAmount
            End If
            Return Me.__Amt
        End Get
        Set
            Me.__Amt = value
        End Set
    End Property
End Class

''' <summary>
''' Describes a tax period by year, by period code, or by an explicit date range. Yr and Tp carry
''' Specified flags because Date and enum fields always hold a value.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxPeriod1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class TaxPeriod1
    
    ''' <summary>
    ''' DataType date makes the serializer write only the calendar date of __Yr. The time of day is
    ''' dropped, and no zone offset is included.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Yr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Yr As Date
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __YrSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Tp As TaxRecordPeriod1Code
    
    ''' <summary>
    ''' Tp is written only after the Tp setter raises this flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __TpSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("FrToDt", GetType(DatePeriodDetails), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FrToDt As DatePeriodDetails
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Yr() As Date
        Get
            Return Me.__Yr
        End Get
        Set
            Me.__Yr = value
            ' Assigning through Yr stores the value unchanged, including its DateTimeKind. That
            ' Kind matters if YrUtc is read later.
            Me.__YrSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Gives a UTC view of the same __Yr field and shares its Specified flag. The getter converts
    ''' with ToUniversalTime, and the setter stores Value.ToLocalTime. For example, on a machine at
    ''' UTC-5, setting YrUtc to midnight UTC on the 2nd stores 19:00 local time on the 1st, so the
    ''' date written is the 1st. A value whose Kind is Unspecified is treated as UTC by ToLocalTime.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property YrUtc() As date
        Get
            Return Me.__Yr.ToUniversalTime
        End Get
        Set
            Me.__Yr = Value.ToLocalTime
            Me.__YrSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Tp() As TaxRecordPeriod1Code
        Get
            Return Me.__Tp
        End Get
        Set
            Me.__Tp = value
            Me.__TpSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FrToDt() As DatePeriodDetails
        Get
            ' Reading FrToDt creates an empty DatePeriodDetails, which is then written as an
            ' FrToDt element alongside any Yr or Tp that is set.
            If (Me.__FrToDt Is Nothing) Then
                Me.__FrToDt = New DatePeriodDetails
            End If
            Return Me.__FrToDt
        End Get
        Set
            Me.__FrToDt = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
        ' This seeds __Yr with the current local time but leaves __YrSpecified False, so a new
        ' TaxPeriod1 writes no Yr element until Yr or YrUtc is assigned. XmlSerializer also needs
        ' this public parameterless constructor to create instances when it reads.
        Me.__Yr = Date.Now
    End Sub
End Class

''' <summary>
''' Document is the root type here because it carries XmlRoot, which fixes the outer element as
''' Document in the camt namespace. A serializer built for this type reads and writes whole camt.054
''' messages.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", IsNullable:=false)>  _
Public Class Document
    
    ''' <summary>
    ''' The notification body is the single child element of the root. IsNullable false means a
    ''' Nothing body writes an empty Document element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BkToCstmrDbtCdtNtfctn", GetType(BankToCustomerDebitCreditNotificationV02), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __BkToCstmrDbtCdtNtfctn As BankToCustomerDebitCreditNotificationV02
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BkToCstmrDbtCdtNtfctn() As BankToCustomerDebitCreditNotificationV02
        Get
            ' On a fresh Document, reading this property creates an empty notification. Code can
            ' then set nested values straight away, for example through BkToCstmrDbtCdtNtfctn and
            ' its own lazy getters.
            If (Me.__BkToCstmrDbtCdtNtfctn Is Nothing) Then
                Me.__BkToCstmrDbtCdtNtfctn = New BankToCustomerDebitCreditNotificationV02
            End If
            Return Me.__BkToCstmrDbtCdtNtfctn
        End Get
        Set
            Me.__BkToCstmrDbtCdtNtfctn = value
        End Set
    End Property
    
    ''' <summary>
    ''' This public parameterless constructor lets XmlSerializer instantiate the root when reading.
    ''' It leaves the body field as Nothing until something is assigned or the property is read.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
End Class

End Namespace
