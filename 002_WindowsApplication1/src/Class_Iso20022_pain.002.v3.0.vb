' Maps XML in the urn:iso:std:iso:20022:tech:xsd:pain.002.001.03 namespace onto classes that
' XmlSerializer reads and writes. Document is the root element, and the other classes are the
' nested parts it reaches. Each class keeps its data in public double-underscore fields that carry
' the XmlElement attributes, so the serializer works only on those fields. Same-named properties
' marked XmlIgnore give code a second way in without the data being written twice. Getters for
' nested objects and collections create an empty instance on first read, so reading a part adds it
' to the output. Enum, Date and Decimal members are paired with a Specified flag that the setters
' turn on, and while that flag is False the element is left out.
Imports System.Xml.Serialization


''' <summary>
''' Identifier with an optional scheme name and issuer. A new instance has all three fields at
''' Nothing, so it serializes as an empty element until something is assigned or the scheme name is
''' read.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericPersonIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class GenericPersonIdentification1 
  
  ''' <summary>
  ''' The element name, namespace and qualified form come from this attribute on the field, not from
  ''' the property. IsNullable false means a Nothing string is simply omitted rather than written
  ''' with xsi:nil.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("Id", ElementName:="Id", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Id As String 
  
  <System.Xml.Serialization.XmlElementAttribute("SchmeNm", ElementName:="SchmeNm", Type:=GetType(PersonIdentificationSchemeName1Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __SchmeNm As PersonIdentificationSchemeName1Choice 
  
  <System.Xml.Serialization.XmlElementAttribute("Issr", ElementName:="Issr", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Issr As String 
  
  ''' <summary>
  ''' XmlIgnore keeps the wrapper property from being serialized as a second copy of the __Id
  ''' element. Get and Set pass straight through to the field, so the two can be used
  ''' interchangeably.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Id() As String
    Get
      Return Me.__Id
    End Get
    Set(ByVal Value As String)
      Me.__Id = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property SchmeNm() As PersonIdentificationSchemeName1Choice
    Get
      ' Lazy creation: the first read stores a new, empty PersonIdentificationSchemeName1Choice in
      ' the field, so even reading SchmeNm only to test it makes an SchmeNm element appear on the
      ' next serialization. To check whether a scheme was supplied without that side effect, test
      ' __SchmeNm for Nothing.
      If (Me.__SchmeNm Is Nothing) Then
        Me.__SchmeNm = New PersonIdentificationSchemeName1Choice()
      End If
      Return Me.__SchmeNm
    End Get
    Set(ByVal Value As PersonIdentificationSchemeName1Choice)
      Me.__SchmeNm = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Issr() As String
    Get
      Return Me.__Issr
    End Get
    Set(ByVal Value As String)
      Me.__Issr = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
  End Sub
End Class

''' <summary>
''' Payment type settings made of three enum codes, each guarded by a Specified flag, and three
''' nested choices created on demand. Only codes whose flag is True and nested parts that are
''' non-Nothing reach the XML.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PaymentTypeInformation22", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class PaymentTypeInformation22 
  
  ''' <summary>
  ''' An enum field always holds a value, which starts at the enum's zero member, so the value alone
  ''' cannot tell an unset code from one that was set on purpose. The paired flag below carries that
  ''' distinction.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("InstrPrty", ElementName:="InstrPrty", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __InstrPrty As Priority2Code 
  
  ''' <summary>
  ''' XmlSerializer pairs a public Boolean member named after another member plus Specified with
  ''' that member. On writing, __InstrPrty is emitted only while this flag is True, and on reading
  ''' the serializer sets the flag True when the element is present. XmlIgnore keeps the flag itself
  ''' out of the XML.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnoreAttribute(),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __InstrPrtySpecified As Boolean 
  
  <System.Xml.Serialization.XmlElementAttribute("ClrChanl", ElementName:="ClrChanl", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __ClrChanl As ClearingChannel2Code 
  
  <System.Xml.Serialization.XmlIgnoreAttribute(),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __ClrChanlSpecified As Boolean 
  
  <System.Xml.Serialization.XmlElementAttribute("SvcLvl", ElementName:="SvcLvl", Type:=GetType(ServiceLevel8Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __SvcLvl As ServiceLevel8Choice 
  
  <System.Xml.Serialization.XmlElementAttribute("LclInstrm", ElementName:="LclInstrm", Type:=GetType(LocalInstrument2Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __LclInstrm As LocalInstrument2Choice 
  
  <System.Xml.Serialization.XmlElementAttribute("SeqTp", ElementName:="SeqTp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __SeqTp As SequenceType1Code 
  
  <System.Xml.Serialization.XmlIgnoreAttribute(),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __SeqTpSpecified As Boolean 
  
  <System.Xml.Serialization.XmlElementAttribute("CtgyPurp", ElementName:="CtgyPurp", Type:=GetType(CategoryPurpose1Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __CtgyPurp As CategoryPurpose1Choice 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property InstrPrty() As Priority2Code
    Get
      Return Me.__InstrPrty
    End Get
    Set(ByVal Value As Priority2Code)
      Me.__InstrPrty = Value
      ' Any assignment marks the code present, even one that stores the zero member. The property
      ' offers no way back, so removing InstrPrty from the output means setting
      ' __InstrPrtySpecified to False directly.
      Me.__InstrPrtySpecified = true
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property ClrChanl() As ClearingChannel2Code
    Get
      Return Me.__ClrChanl
    End Get
    Set(ByVal Value As ClearingChannel2Code)
      Me.__ClrChanl = Value
      ' Same rule as InstrPrty: assigning ClrChanl, even to its current value, forces the element
      ' into the output until __ClrChanlSpecified is cleared by hand.
      Me.__ClrChanlSpecified = true
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property SvcLvl() As ServiceLevel8Choice
    Get
      ' Reading SvcLvl creates and keeps an empty ServiceLevel8Choice. Code that only inspects the
      ' service level therefore still causes an SvcLvl element to be written.
      If (Me.__SvcLvl Is Nothing) Then
        Me.__SvcLvl = New ServiceLevel8Choice()
      End If
      Return Me.__SvcLvl
    End Get
    Set(ByVal Value As ServiceLevel8Choice)
      Me.__SvcLvl = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property LclInstrm() As LocalInstrument2Choice
    Get
      ' Same lazy pattern for the local instrument: the first read fixes a non-Nothing instance in
      ' __LclInstrm.
      If (Me.__LclInstrm Is Nothing) Then
        Me.__LclInstrm = New LocalInstrument2Choice()
      End If
      Return Me.__LclInstrm
    End Get
    Set(ByVal Value As LocalInstrument2Choice)
      Me.__LclInstrm = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property SeqTp() As SequenceType1Code
    Get
      Return Me.__SeqTp
    End Get
    Set(ByVal Value As SequenceType1Code)
      Me.__SeqTp = Value
      ' The flag turns on here as well, so a sequence type read back from XML and assigned again
      ' keeps the element present.
      Me.__SeqTpSpecified = true
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property CtgyPurp() As CategoryPurpose1Choice
    Get
      ' Lazy creation of the category purpose; test __CtgyPurp for Nothing when presence matters.
      If (Me.__CtgyPurp Is Nothing) Then
        Me.__CtgyPurp = New CategoryPurpose1Choice()
      End If
      Return Me.__CtgyPurp
    End Get
    Set(ByVal Value As CategoryPurpose1Choice)
      Me.__CtgyPurp = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
  End Sub
End Class

''' <summary>
''' Branch data: two optional strings and a postal address. The strings appear in the XML only when
''' non-Nothing, while the address appears as soon as its property has been read.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BranchData2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class BranchData2 
  
  <System.Xml.Serialization.XmlElementAttribute("Id", ElementName:="Id", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Id As String 
  
  <System.Xml.Serialization.XmlElementAttribute("Nm", ElementName:="Nm", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Nm As String 
  
  <System.Xml.Serialization.XmlElementAttribute("PstlAdr", ElementName:="PstlAdr", Type:=GetType(PostalAddress6), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __PstlAdr As PostalAddress6 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Id() As String
    Get
      Return Me.__Id
    End Get
    Set(ByVal Value As String)
      Me.__Id = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Nm() As String
    Get
      Return Me.__Nm
    End Get
    Set(ByVal Value As String)
      Me.__Nm = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property PstlAdr() As PostalAddress6
    Get
      ' The first read of PstlAdr stores an empty PostalAddress6, so later reads return the same
      ' instance and changes made through it are kept.
      If (Me.__PstlAdr Is Nothing) Then
        Me.__PstlAdr = New PostalAddress6()
      End If
      Return Me.__PstlAdr
    End Get
    Set(ByVal Value As PostalAddress6)
      Me.__PstlAdr = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
  End Sub
End Class

''' <summary>
''' Same layout and behaviour as GenericPersonIdentification1, except that the scheme name is an
''' OrganisationIdentificationSchemeName1Choice.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericOrganisationIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class GenericOrganisationIdentification1 
  
  <System.Xml.Serialization.XmlElementAttribute("Id", ElementName:="Id", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Id As String 
  
  <System.Xml.Serialization.XmlElementAttribute("SchmeNm", ElementName:="SchmeNm", Type:=GetType(OrganisationIdentificationSchemeName1Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __SchmeNm As OrganisationIdentificationSchemeName1Choice 
  
  <System.Xml.Serialization.XmlElementAttribute("Issr", ElementName:="Issr", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Issr As String 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Id() As String
    Get
      Return Me.__Id
    End Get
    Set(ByVal Value As String)
      Me.__Id = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property SchmeNm() As OrganisationIdentificationSchemeName1Choice
    Get
      ' Lazy creation: reading SchmeNm adds an SchmeNm element to the output even if nothing is
      ' set on it.
      If (Me.__SchmeNm Is Nothing) Then
        Me.__SchmeNm = New OrganisationIdentificationSchemeName1Choice()
      End If
      Return Me.__SchmeNm
    End Get
    Set(ByVal Value As OrganisationIdentificationSchemeName1Choice)
      Me.__SchmeNm = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Issr() As String
    Get
      Return Me.__Issr
    End Get
    Set(ByVal Value As String)
      Me.__Issr = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
  End Sub
End Class

''' <summary>
''' Holds an organisation identification and a private identification as two independent fields. The
''' class does not keep them exclusive: every field that is non-Nothing is written, with OrgId
''' before PrvtId, in field order.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Party6Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class Party6Choice 
  
  <System.Xml.Serialization.XmlElementAttribute("OrgId", ElementName:="OrgId", Type:=GetType(OrganisationIdentification4), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __OrgId As OrganisationIdentification4 
  
  <System.Xml.Serialization.XmlElementAttribute("PrvtId", ElementName:="PrvtId", Type:=GetType(PersonIdentification5), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __PrvtId As PersonIdentification5 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property OrgId() As OrganisationIdentification4
    Get
      ' Reading OrgId creates an empty OrganisationIdentification4. Reading both getters leaves
      ' both alternatives set, so code that fills one alternative should touch only that property
      ' and test the other field directly.
      If (Me.__OrgId Is Nothing) Then
        Me.__OrgId = New OrganisationIdentification4()
      End If
      Return Me.__OrgId
    End Get
    Set(ByVal Value As OrganisationIdentification4)
      Me.__OrgId = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property PrvtId() As PersonIdentification5
    Get
      ' Same lazy creation for the private identification, with the same effect on which
      ' alternatives get written.
      If (Me.__PrvtId Is Nothing) Then
        Me.__PrvtId = New PersonIdentification5()
      End If
      Return Me.__PrvtId
    End Get
    Set(ByVal Value As PersonIdentification5)
      Me.__PrvtId = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
  End Sub
End Class

''' <summary>
''' A charge amount and the institution it relates to, both nested objects created on first read.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ChargesInformation5", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ChargesInformation5 
  
  <System.Xml.Serialization.XmlElementAttribute("Amt", ElementName:="Amt", Type:=GetType(ActiveOrHistoricCurrencyAndAmount), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Amt As ActiveOrHistoricCurrencyAndAmount 
  
  <System.Xml.Serialization.XmlElementAttribute("Pty", ElementName:="Pty", Type:=GetType(BranchAndFinancialInstitutionIdentification4), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Pty As BranchAndFinancialInstitutionIdentification4 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
    Get
      ' The first read creates an empty ActiveOrHistoricCurrencyAndAmount, so callers can set its
      ' parts without constructing it. The element is written from then on.
      If (Me.__Amt Is Nothing) Then
        Me.__Amt = New ActiveOrHistoricCurrencyAndAmount()
      End If
      Return Me.__Amt
    End Get
    Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
      Me.__Amt = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Pty() As BranchAndFinancialInstitutionIdentification4
    Get
      ' Lazy creation of the party, as for Amt.
      If (Me.__Pty Is Nothing) Then
        Me.__Pty = New BranchAndFinancialInstitutionIdentification4()
      End If
      Return Me.__Pty
    End Get
    Set(ByVal Value As BranchAndFinancialInstitutionIdentification4)
      Me.__Pty = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
  End Sub
End Class

''' <summary>
''' Either a code or a proprietary value, both plain strings with no lazy creation. An alternative
''' appears in the XML only once a non-Nothing value is assigned, and assigning both writes both.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CategoryPurpose1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class CategoryPurpose1Choice 
  
  <System.Xml.Serialization.XmlElementAttribute("Cd", ElementName:="Cd", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Cd As String 
  
  <System.Xml.Serialization.XmlElementAttribute("Prtry", ElementName:="Prtry", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Prtry As String 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Cd() As String
    Get
      Return Me.__Cd
    End Get
    Set(ByVal Value As String)
      Me.__Cd = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Prtry() As String
    Get
      Return Me.__Prtry
    End Get
    Set(ByVal Value As String)
      Me.__Prtry = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
  End Sub
End Class

''' <summary>
''' Refers back to an earlier message and carries its group-level status. Identifiers and the
''' transaction count are strings, while the creation time, control sum and status are value types
''' guarded by Specified flags. Two lists repeat: status reasons and per-status counts.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="OriginalGroupInformation20", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class OriginalGroupInformation20 
  
  <System.Xml.Serialization.XmlElementAttribute("OrgnlMsgId", ElementName:="OrgnlMsgId", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __OrgnlMsgId As String 
  
  <System.Xml.Serialization.XmlElementAttribute("OrgnlMsgNmId", ElementName:="OrgnlMsgNmId", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __OrgnlMsgNmId As String 
  
  ''' <summary>
  ''' DataType dateTime writes the full timestamp. The offset that appears follows the Kind of the
  ''' stored Date.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("OrgnlCreDtTm", ElementName:="OrgnlCreDtTm", DataType:="dateTime", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __OrgnlCreDtTm As Date 
  
  ''' <summary>
  ''' Controls whether OrgnlCreDtTm is written at all; it stays False after construction even though
  ''' the constructor assigns a time.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnoreAttribute(),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __OrgnlCreDtTmSpecified As Boolean 
  
  ''' <summary>
  ''' The transaction count is kept as text, so nothing here checks that it is numeric. It is
  ''' written exactly as assigned, and a Nothing value omits the element.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("OrgnlNbOfTxs", ElementName:="OrgnlNbOfTxs", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __OrgnlNbOfTxs As String 
  
  <System.Xml.Serialization.XmlElementAttribute("OrgnlCtrlSum", ElementName:="OrgnlCtrlSum", DataType:="decimal", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __OrgnlCtrlSum As Decimal 
  
  ''' <summary>
  ''' Without this flag a zero control sum and an absent one would look the same; OrgnlCtrlSum
  ''' appears only while it is True.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnoreAttribute(),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __OrgnlCtrlSumSpecified As Boolean 
  
  <System.Xml.Serialization.XmlElementAttribute("GrpSts", ElementName:="GrpSts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __GrpSts As TransactionGroupStatus3Code 
  
  <System.Xml.Serialization.XmlIgnoreAttribute(),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __GrpStsSpecified As Boolean 
  
  ''' <summary>
  ''' XmlElement on a collection field, with Type naming the item class, writes each item as its own
  ''' StsRsnInf element directly inside this one, with no wrapping list element. An empty collection
  ''' writes nothing.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("StsRsnInf", ElementName:="StsRsnInf", Type:=GetType(StatusReasonInformation8), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __StsRsnInfCollection As StatusReasonInformation8Collection 
  
  ''' <summary>
  ''' Same repeated-element mapping for the per-status counts, one NbOfTxsPerSts element per item.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("NbOfTxsPerSts", ElementName:="NbOfTxsPerSts", Type:=GetType(NumberOfTransactionsPerStatus3), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __NbOfTxsPerStsCollection As NumberOfTransactionsPerStatus3Collection 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property OrgnlMsgId() As String
    Get
      Return Me.__OrgnlMsgId
    End Get
    Set(ByVal Value As String)
      Me.__OrgnlMsgId = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property OrgnlMsgNmId() As String
    Get
      Return Me.__OrgnlMsgNmId
    End Get
    Set(ByVal Value As String)
      Me.__OrgnlMsgNmId = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property OrgnlCreDtTm() As Date
    Get
      Return Me.__OrgnlCreDtTm
    End Get
    Set(ByVal Value As Date)
      Me.__OrgnlCreDtTm = value
      ' Assigning through this property marks the timestamp present. Before that, the
      ' constructor's Date.Now value is held in the field but kept out of the XML.
      Me.__OrgnlCreDtTmSpecified = true
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property OrgnlCreDtTmUtc() As Date
    Get
      ' UTC view over the same field: the getter converts the stored value to UTC. On a machine at
      ' UTC+2, a stored local 12:00 reads back as 10:00.
      Return Me.__OrgnlCreDtTm.ToUniversalTime
    End Get
    Set(ByVal Value As Date)
      ' The setter converts to local time before storing, so values set this way are kept in local
      ' time. On a UTC+2 machine, 10:00 UTC is stored as 12:00. A value whose Kind is already
      ' Local is kept unchanged, while an Unspecified one is treated as UTC.
      Me.__OrgnlCreDtTm = Value.ToLocalTime
      Me.__OrgnlCreDtTmSpecified = True
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property OrgnlNbOfTxs() As String
    Get
      Return Me.__OrgnlNbOfTxs
    End Get
    Set(ByVal Value As String)
      Me.__OrgnlNbOfTxs = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property OrgnlCtrlSum() As Decimal
    Get
      Return Me.__OrgnlCtrlSum
    End Get
    Set(ByVal Value As Decimal)
      Me.__OrgnlCtrlSum = Value
      ' Setting the control sum, even to 0, makes OrgnlCtrlSum appear in the output.
      Me.__OrgnlCtrlSumSpecified = true
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property GrpSts() As TransactionGroupStatus3Code
    Get
      Return Me.__GrpSts
    End Get
    Set(ByVal Value As TransactionGroupStatus3Code)
      Me.__GrpSts = Value
      ' The group status enum follows the same pattern: assignment turns its flag on, and only
      ' clearing __GrpStsSpecified removes it.
      Me.__GrpStsSpecified = true
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property StsRsnInfCollection() As StatusReasonInformation8Collection
    Get
      ' Lazy list: the first read creates an empty collection, so callers can add reasons without
      ' a Nothing check. An empty list still adds no elements.
      If (Me.__StsRsnInfCollection Is Nothing) Then
        Me.__StsRsnInfCollection = New StatusReasonInformation8Collection()
      End If
      Return Me.__StsRsnInfCollection
    End Get
    Set(ByVal Value As StatusReasonInformation8Collection)
      Me.__StsRsnInfCollection = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property NbOfTxsPerStsCollection() As NumberOfTransactionsPerStatus3Collection
    Get
      ' Same lazy list for the per-status counts; assigning Nothing through the setter drops the
      ' list, and the next read creates a fresh empty one.
      If (Me.__NbOfTxsPerStsCollection Is Nothing) Then
        Me.__NbOfTxsPerStsCollection = New NumberOfTransactionsPerStatus3Collection()
      End If
      Return Me.__NbOfTxsPerStsCollection
    End Get
    Set(ByVal Value As NumberOfTransactionsPerStatus3Collection)
      Me.__NbOfTxsPerStsCollection = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
    ' Gives the timestamp a current starting value, but __OrgnlCreDtTmSpecified stays False. A new
    ' instance therefore omits OrgnlCreDtTm until a setter runs or deserialization finds the
    ' element.
    Me.__OrgnlCreDtTm = Date.Now
  End Sub
End Class

''' <summary>
''' Root of the object graph. XmlRoot makes a serialized Document the top-level Document element in
''' the pain.002.001.03 namespace, so an XmlSerializer built for this type reads or writes a whole
''' report in one call.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03", TypeName:="Document"),  _
 System.Xml.Serialization.XmlRootAttribute(Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03", IsNullable:=false, ElementName:="Document")>  _
Public Class Document 
  
  <System.Xml.Serialization.XmlElementAttribute("CstmrPmtStsRpt", ElementName:="CstmrPmtStsRpt", Type:=GetType(CustomerPaymentStatusReportV03), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __CstmrPmtStsRpt As CustomerPaymentStatusReportV03 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property CstmrPmtStsRpt() As CustomerPaymentStatusReportV03
    Get
      ' Created on first read, so a new report can be filled through Document.CstmrPmtStsRpt
      ' without constructing it first. Once read, the report element is always written.
      If (Me.__CstmrPmtStsRpt Is Nothing) Then
        Me.__CstmrPmtStsRpt = New CustomerPaymentStatusReportV03()
      End If
      Return Me.__CstmrPmtStsRpt
    End Get
    Set(ByVal Value As CustomerPaymentStatusReportV03)
      Me.__CstmrPmtStsRpt = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
  End Sub
End Class

''' <summary>
''' Creditor reference type: a nested code-or-proprietary choice plus an optional issuer string.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CreditorReferenceType2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class CreditorReferenceType2 
  
  <System.Xml.Serialization.XmlElementAttribute("CdOrPrtry", ElementName:="CdOrPrtry", Type:=GetType(CreditorReferenceType1Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __CdOrPrtry As CreditorReferenceType1Choice 
  
  <System.Xml.Serialization.XmlElementAttribute("Issr", ElementName:="Issr", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Issr As String 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property CdOrPrtry() As CreditorReferenceType1Choice
    Get
      ' Reading CdOrPrtry creates an empty CreditorReferenceType1Choice and keeps it, so the
      ' element is written from then on.
      If (Me.__CdOrPrtry Is Nothing) Then
        Me.__CdOrPrtry = New CreditorReferenceType1Choice()
      End If
      Return Me.__CdOrPrtry
    End Get
    Set(ByVal Value As CreditorReferenceType1Choice)
      Me.__CdOrPrtry = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Issr() As String
    Get
      Return Me.__Issr
    End Get
    Set(ByVal Value As String)
      Me.__Issr = Value
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
  End Sub
End Class

''' <summary>
''' Referred document details: a type created on demand, a number string, and a related date guarded
''' by a Specified flag.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReferredDocumentInformation3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ReferredDocumentInformation3 
  
  <System.Xml.Serialization.XmlElementAttribute("Tp", ElementName:="Tp", Type:=GetType(ReferredDocumentType2), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Tp As ReferredDocumentType2 
  
  <System.Xml.Serialization.XmlElementAttribute("Nb", ElementName:="Nb", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __Nb As String 
  
  ''' <summary>
  ''' DataType date writes only the calendar date, so the time of day held in the field is dropped
  ''' on output and comes back as midnight when read.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("RltdDt", ElementName:="RltdDt", DataType:="date", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __RltdDt As Date 
  
  <System.Xml.Serialization.XmlIgnoreAttribute(),  _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public __RltdDtSpecified As Boolean 
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Tp() As ReferredDocumentType2
    Get
      ' Lazy creation of the document type: the first read adds a Tp element to the output.
      If (Me.__Tp Is Nothing) Then
        Me.__Tp = New ReferredDocumentType2()
      End If
      Return Me.__Tp
    End Get
    Set(ByVal Value As ReferredDocumentType2)
      Me.__Tp = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property Nb() As String
    Get
      Return Me.__Nb
    End Get
    Set(ByVal Value As String)
      Me.__Nb = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property RltdDt() As Date
    Get
      Return Me.__RltdDt
    End Get
    Set(ByVal Value As Date)
      Me.__RltdDt = value
      ' Assigning the date marks it present; clear __RltdDtSpecified directly to leave it out
      ' again.
      Me.__RltdDtSpecified = true
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>  _
  Public Property RltdDtUtc() As Date
    Get
      ' Converting a date-only value to UTC can change the day: a local midnight on a UTC+2
      ' machine reads back as 22:00 UTC on the previous day.
      Return Me.__RltdDt.ToUniversalTime
    End Get
    Set(ByVal Value As Date)
      ' Stores the value as local time and marks it present. For a date element, the day written
      ' is the local day after conversion, not the day of the UTC value passed in.
      Me.__RltdDt = Value.ToLocalTime
      Me.__RltdDtSpecified = True
    End Set
  End Property
  
  Public Sub New()
    MyBase.New
    ' Starts at Date.Now, but with __RltdDtSpecified False the date is not written until RltdDt or
    ' RltdDtUtc is assigned.
    Me.__RltdDt = Date.Now
  End Sub
End Class
