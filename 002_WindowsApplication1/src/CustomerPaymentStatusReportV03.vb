' Maps parts of the ISO 20022 pain.002.001.03 payment status report to XmlSerializer classes:
' addresses, document and account identification, mandate details, clearing system and institution
' identification, creditor references, organisation identification, cash account types and
' equivalent amounts. Each class keeps its XML content in public double-underscore fields that
' carry the serialization attributes, while the matching properties are marked XmlIgnore and are
' for code use only. Optional value-type elements pair with a Boolean Specified field; the
' property setters raise it, so assigning through the property is what makes such a value appear
' in output. Child objects and collections are created empty on first read through their property,
' and elements are written in field declaration order.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization


<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="PostalAddress6", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class PostalAddress6
    
    ''' <summary>
    ''' Address type code, written as the AdrTp element. As an enum it is a value type that cannot
    ''' be Nothing, so whether it is written depends solely on __AdrTpSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdrTp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __AdrTp As AddressType2Code
    
    ''' <summary>
    ''' XmlSerializer treats a Boolean member named after another member plus "Specified" as that
    ''' member's presence flag. It starts False, so AdrTp is omitted until the AdrTp setter runs or
    ''' a read document contains the element, which makes the serializer set it to True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public __AdrTpSpecified As Boolean
    
    ''' <summary>
    ''' Reference-type string fields need no Specified flag. With IsNullable false, a Nothing value
    ''' is simply left out of the output instead of being written with xsi:nil, while an empty
    ''' string still produces an empty element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Dept", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Dept As String
    
    ''' <summary>
    ''' Sits after Dept in declaration order, and the serializer writes fields in that order, so
    ''' moving these fields reorders the XML elements and can break validation against the schema
    ''' sequence.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SubDept", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __SubDept As String
    
    ''' <summary>
    ''' Street name, written as StrtNm; like the other string fields it is omitted while Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("StrtNm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __StrtNm As String
    
    ''' <summary>
    ''' Building number is kept as text, so values with letters or ranges pass through unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BldgNb", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __BldgNb As String
    
    ''' <summary>
    ''' Postcode is held as a string, which keeps leading zeros that a numeric type would drop.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PstCd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __PstCd As String
    
    ''' <summary>
    ''' Town name, written as TwnNm after the postcode.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TwnNm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __TwnNm As String
    
    ''' <summary>
    ''' Country subdivision text; nothing here checks it against Ctry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CtrySubDvsn", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CtrySubDvsn As String
    
    ''' <summary>
    ''' Country value is stored as given; no length or code check is made in this class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Ctry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Ctry As String
    
    ''' <summary>
    ''' An XmlElement attribute on a collection makes the serializer write each String item as its
    ''' own AdrLine element directly inside the address, with no wrapper element. On reading, each
    ''' AdrLine element becomes one item, so three lines give a collection of three.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdrLine", GetType(String), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __AdrLineCollection As AdrLineCollection
    
    ''' <summary>
    ''' Setting this property raises the Specified flag, while writing __AdrTp directly does not.
    ''' Code that bypasses the property must set __AdrTpSpecified itself or the value is dropped
    ''' from the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AdrTp() As AddressType2Code
        Get
            Return Me.__AdrTp
        End Get
        Set
            Me.__AdrTp = Value
            ' Without this line a code assigned in code would not be serialized. The flag stays
            ' True even if the default enum value is later assigned, so that value is then
            ' written.
            Me.__AdrTpSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Plain pass-through to __Dept; assigning Nothing removes the element from the next
    ''' serialization.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Dept() As String
        Get
            Return Me.__Dept
        End Get
        Set
            Me.__Dept = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SubDept() As String
        Get
            Return Me.__SubDept
        End Get
        Set
            Me.__SubDept = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property StrtNm() As String
        Get
            Return Me.__StrtNm
        End Get
        Set
            Me.__StrtNm = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BldgNb() As String
        Get
            Return Me.__BldgNb
        End Get
        Set
            Me.__BldgNb = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PstCd() As String
        Get
            Return Me.__PstCd
        End Get
        Set
            Me.__PstCd = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TwnNm() As String
        Get
            Return Me.__TwnNm
        End Get
        Set
            Me.__TwnNm = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CtrySubDvsn() As String
        Get
            Return Me.__CtrySubDvsn
        End Get
        Set
            Me.__CtrySubDvsn = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Ctry() As String
        Get
            Return Me.__Ctry
        End Get
        Set
            Me.__Ctry = value
        End Set
    End Property
    
    ''' <summary>
    ''' The getter is the usual way to add address lines, since it hands back a live collection
    ''' ready for Add.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AdrLineCollection() As AdrLineCollection
        Get
            ' Creating the collection on first read lets callers add lines without a null check.
            ' Once it exists, even empty, the field is non-null; an empty collection then
            ' contributes no AdrLine elements because there are no items to write.
            If (Me.__AdrLineCollection Is Nothing) Then
                Me.__AdrLineCollection = New AdrLineCollection()
            End If
            Return Me.__AdrLineCollection
        End Get
        Set
            ' Assigning Nothing here is allowed; the next read through the getter creates a fresh
            ' empty collection in its place.
            Me.__AdrLineCollection = Value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReferredDocumentType2", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class ReferredDocumentType2
    
    ''' <summary>
    ''' Child object written as the CdOrPrtry element; its own fields decide what appears inside it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CdOrPrtry", GetType(ReferredDocumentType1Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CdOrPrtry As ReferredDocumentType1Choice
    
    ''' <summary>
    ''' Issuer text, written after CdOrPrtry and omitted while Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Issr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Issr As String
    
    ''' <summary>
    ''' Any read of this property creates an empty child when none exists. A non-null child object
    ''' is written by the serializer, so merely inspecting CdOrPrtry can add an empty CdOrPrtry
    ''' element to the next output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CdOrPrtry() As ReferredDocumentType1Choice
        Get
            ' Lazy creation spares callers a null check before setting nested values, for example
            ' CdOrPrtry followed by a member of the choice.
            If (Me.__CdOrPrtry Is Nothing) Then
                Me.__CdOrPrtry = New ReferredDocumentType1Choice()
            End If
            Return Me.__CdOrPrtry
        End Get
        Set
            Me.__CdOrPrtry = Value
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

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountIdentification4Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class AccountIdentification4Choice
    
    ''' <summary>
    ''' IBAN text; this class does not validate its format or check digits.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IBAN", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __IBAN As String
    
    ''' <summary>
    ''' Alternative account identifier as a child object. Each non-null field of this choice type is
    ''' written as its own element, so setting IBAN and reading Othr together yields both IBAN and
    ''' Othr in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Othr", GetType(GenericAccountIdentification1), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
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
    
    ''' <summary>
    ''' Reading Othr to test it creates an empty child object, which then gets serialized; code that
    ''' only wants IBAN output should read __Othr directly when checking for a value.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Othr() As GenericAccountIdentification1
        Get
            If (Me.__Othr Is Nothing) Then
                Me.__Othr = New GenericAccountIdentification1()
            End If
            Return Me.__Othr
        End Get
        Set
            Me.__Othr = Value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="MandateRelatedInformation6", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class MandateRelatedInformation6
    
    ''' <summary>
    ''' Mandate identifier text, written first within the mandate element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MndtId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __MndtId As String
    
    ''' <summary>
    ''' DataType date makes the serializer write only the date part and drop the time of day. The
    ''' initializer fills it with the construction time, but __DtOfSgntrSpecified starting False
    ''' keeps that value out of the output until it is set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DtOfSgntr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __DtOfSgntr As Date = DateTime.Now
    
    ''' <summary>
    ''' Presence flag for DtOfSgntr; both DtOfSgntr and DtOfSgntrUtc setters raise it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public __DtOfSgntrSpecified As Boolean
    
    ''' <summary>
    ''' Without the Specified flag, a Boolean would be written as false even when the caller never
    ''' set it, because a value type cannot be absent. The flag lets an unset indicator be left out
    ''' entirely.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AmdmntInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __AmdmntInd As Boolean
    
    ''' <summary>
    ''' Stays False until AmdmntInd is assigned, so assigning False through the property still
    ''' produces an explicit false element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public __AmdmntIndSpecified As Boolean
    
    ''' <summary>
    ''' Amendment details as a child object; serialized whenever the field is non-null.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AmdmntInfDtls", GetType(AmendmentInformationDetails6), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __AmdmntInfDtls As AmendmentInformationDetails6
    
    ''' <summary>
    ''' Electronic signature held as plain text and written as ElctrncSgntr; the class does not
    ''' check or interpret its content.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ElctrncSgntr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ElctrncSgntr As String
    
    ''' <summary>
    ''' First collection date, date-only in XML and defaulted to construction time like DtOfSgntr;
    ''' hidden from output until its Specified flag is set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FrstColltnDt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FrstColltnDt As Date = DateTime.Now
    
    ''' <summary>
    ''' Presence flag for FrstColltnDt, raised by both its local and UTC setters.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public __FrstColltnDtSpecified As Boolean
    
    ''' <summary>
    ''' Final collection date, handled the same way: date-only in XML, construction time by default,
    ''' written only once flagged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FnlColltnDt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FnlColltnDt As Date = DateTime.Now
    
    ''' <summary>
    ''' Presence flag for FnlColltnDt; nothing here checks that it falls after FrstColltnDt.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public __FnlColltnDtSpecified As Boolean
    
    ''' <summary>
    ''' Frequency code enum; like AdrTp it relies on its Specified flag to be omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Frqcy", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Frqcy As Frequency1Code
    
    ''' <summary>
    ''' Presence flag for Frqcy, raised only by the Frqcy setter.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public __FrqcySpecified As Boolean
    
    ''' <summary>
    ''' Pass-through to __MndtId with no presence flag, since a Nothing string is already omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MndtId() As String
        Get
            Return Me.__MndtId
        End Get
        Set
            Me.__MndtId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Local-time view of the signature date; the stored value is kept as given, including its
    ''' DateTimeKind.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DtOfSgntr() As Date
        Get
            Return Me.__DtOfSgntr
        End Get
        Set
            ' The value is stored unchanged, so a time of day set here is kept in memory but lost
            ' when the date-only element is written and read back.
            Me.__DtOfSgntr = value
            Me.__DtOfSgntrSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' UTC view over the same field, not a second stored value. Both properties read and write
    ''' __DtOfSgntr, so a change through either is seen by the other.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DtOfSgntrUtc() As Date
        Get
            ' ToUniversalTime treats a value of Local or Unspecified kind as local time. In a
            ' UTC+2 zone a stored 01:00 reads back as 23:00 on the previous day.
            Return Me.__DtOfSgntr.ToUniversalTime
        End Get
        Set
            ' Converts the incoming UTC value to local time before storing. In a UTC+2 zone an
            ' assigned 23:00 UTC is stored as 01:00 the next day, so the date-only XML element
            ' shows the later day.
            Me.__DtOfSgntr = value.ToLocalTime
            Me.__DtOfSgntrSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Assigning through the property is required for the indicator to appear in the XML at all.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AmdmntInd() As Boolean
        Get
            Return Me.__AmdmntInd
        End Get
        Set
            Me.__AmdmntInd = value
            Me.__AmdmntIndSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Reading this creates an empty AmendmentInformationDetails6 if none exists, which then is
    ''' serialized as an AmdmntInfDtls element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AmdmntInfDtls() As AmendmentInformationDetails6
        Get
            If (Me.__AmdmntInfDtls Is Nothing) Then
                Me.__AmdmntInfDtls = New AmendmentInformationDetails6()
            End If
            Return Me.__AmdmntInfDtls
        End Get
        Set
            Me.__AmdmntInfDtls = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Pass-through to the signature text; Nothing leaves the element out.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ElctrncSgntr() As String
        Get
            Return Me.__ElctrncSgntr
        End Get
        Set
            Me.__ElctrncSgntr = value
        End Set
    End Property
    
    ''' <summary>
    ''' Local-time accessor for the first collection date; setting it marks the date as present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FrstColltnDt() As Date
        Get
            Return Me.__FrstColltnDt
        End Get
        Set
            Me.__FrstColltnDt = value
            Me.__FrstColltnDtSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Shares __FrstColltnDt with FrstColltnDt; the same time zone shift as DtOfSgntrUtc can move
    ''' the written date by one day.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FrstColltnDtUtc() As Date
        Get
            Return Me.__FrstColltnDt.ToUniversalTime
        End Get
        Set
            Me.__FrstColltnDt = value.ToLocalTime
            Me.__FrstColltnDtSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Local-time accessor for the final collection date; setting it marks the date as present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FnlColltnDt() As Date
        Get
            Return Me.__FnlColltnDt
        End Get
        Set
            Me.__FnlColltnDt = value
            Me.__FnlColltnDtSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' UTC accessor over __FnlColltnDt; conversion happens on every get and set, nothing is cached.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FnlColltnDtUtc() As Date
        Get
            Return Me.__FnlColltnDt.ToUniversalTime
        End Get
        Set
            Me.__FnlColltnDt = value.ToLocalTime
            Me.__FnlColltnDtSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Setting any Frequency1Code value, including the enum's zero member, marks Frqcy for output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Frqcy() As Frequency1Code
        Get
            Return Me.__Frqcy
        End Get
        Set
            Me.__Frqcy = value
            Me.__FrqcySpecified = true
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="ClearingSystemMemberIdentification2", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class ClearingSystemMemberIdentification2
    
    ''' <summary>
    ''' Clearing system identification as a child choice object, written before MmbId.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ClrSysId", GetType(ClearingSystemIdentification2Choice), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ClrSysId As ClearingSystemIdentification2Choice
    
    ''' <summary>
    ''' Member identifier text within the clearing system; omitted while Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MmbId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __MmbId As String
    
    ''' <summary>
    ''' Reading ClrSysId creates an empty choice object on demand, and that object is then
    ''' serialized even if none of its fields are set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ClrSysId() As ClearingSystemIdentification2Choice
        Get
            If (Me.__ClrSysId Is Nothing) Then
                Me.__ClrSysId = New ClearingSystemIdentification2Choice()
            End If
            Return Me.__ClrSysId
        End Get
        Set
            Me.__ClrSysId = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Pass-through for the member identifier.
    ''' </summary>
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

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="ClearingSystemIdentification3Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class ClearingSystemIdentification3Choice
    
    ''' <summary>
    ''' Code form of the clearing system identification, held as a string here rather than an enum.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Cd As String
    
    ''' <summary>
    ''' Proprietary form. Each non-null field of this choice is written, so callers set only one of
    ''' Cd and Prtry to get a single choice element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Prtry As String
    
    ''' <summary>
    ''' Pass-through to __Cd; assigning Nothing removes the Cd element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Cd() As String
        Get
            Return Me.__Cd
        End Get
        Set
            Me.__Cd = value
        End Set
    End Property
    
    ''' <summary>
    ''' Pass-through to __Prtry; assigning Nothing removes the Prtry element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Prtry() As String
        Get
            Return Me.__Prtry
        End Get
        Set
            Me.__Prtry = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="BranchAndFinancialInstitutionIdentification4", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class BranchAndFinancialInstitutionIdentification4
    
    ''' <summary>
    ''' Institution identification child, written as FinInstnId before any branch data.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FinInstnId", GetType(FinancialInstitutionIdentification7), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FinInstnId As FinancialInstitutionIdentification7
    
    ''' <summary>
    ''' Branch data child, written as BrnchId after FinInstnId when non-null.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BrnchId", GetType(BranchData2), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __BrnchId As BranchData2
    
    ''' <summary>
    ''' Reading FinInstnId creates an empty institution object when none exists, giving callers a
    ''' target for nested assignments.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FinInstnId() As FinancialInstitutionIdentification7
        Get
            If (Me.__FinInstnId Is Nothing) Then
                Me.__FinInstnId = New FinancialInstitutionIdentification7()
            End If
            Return Me.__FinInstnId
        End Get
        Set
            Me.__FinInstnId = Value
        End Set
    End Property
    
    ''' <summary>
    ''' The same on-demand creation applies to BrnchId, so reading it to check for branch data adds
    ''' an empty BrnchId element to later output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BrnchId() As BranchData2
        Get
            If (Me.__BrnchId Is Nothing) Then
                Me.__BrnchId = New BranchData2()
            End If
            Return Me.__BrnchId
        End Get
        Set
            Me.__BrnchId = Value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="CreditorReferenceInformation2", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class CreditorReferenceInformation2
    
    ''' <summary>
    ''' Creditor reference type child, written as Tp before Ref.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Tp", GetType(CreditorReferenceType2), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Tp As CreditorReferenceType2
    
    ''' <summary>
    ''' Reference text itself; no format check is made here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Ref", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Ref As String
    
    ''' <summary>
    ''' Lazily creates the type child on first read; after that the field is non-null and Tp is
    ''' serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Tp() As CreditorReferenceType2
        Get
            If (Me.__Tp Is Nothing) Then
                Me.__Tp = New CreditorReferenceType2()
            End If
            Return Me.__Tp
        End Get
        Set
            Me.__Tp = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Pass-through for the reference text.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Ref() As String
        Get
            Return Me.__Ref
        End Get
        Set
            Me.__Ref = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrganisationIdentification4", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class OrganisationIdentification4
    
    ''' <summary>
    ''' BIC or BEI text, written ahead of any Othr elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BICOrBEI", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __BICOrBEI As String
    
    ''' <summary>
    ''' Collection field written as repeated Othr elements without a wrapper, one per
    ''' GenericOrganisationIdentification1 item in declaration order of the collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Othr", GetType(GenericOrganisationIdentification1), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OthrCollection As GenericOrganisationIdentification1Collection
    
    ''' <summary>
    ''' Pass-through to __BICOrBEI; Nothing omits the element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BICOrBEI() As String
        Get
            Return Me.__BICOrBEI
        End Get
        Set
            Me.__BICOrBEI = value
        End Set
    End Property
    
    ''' <summary>
    ''' Returns a live collection, created empty on first read, so callers can add identifiers
    ''' directly; an empty collection writes no Othr elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OthrCollection() As GenericOrganisationIdentification1Collection
        Get
            If (Me.__OthrCollection Is Nothing) Then
                Me.__OthrCollection = New GenericOrganisationIdentification1Collection()
            End If
            Return Me.__OthrCollection
        End Get
        Set
            Me.__OthrCollection = Value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrganisationIdentificationSchemeName1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class OrganisationIdentificationSchemeName1Choice
    
    ''' <summary>
    ''' Code form of the scheme name, a free string in this class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Cd As String
    
    ''' <summary>
    ''' Proprietary scheme name; each non-null field of this choice is written as its own element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Prtry As String
    
    ''' <summary>
    ''' Pass-through to __Cd.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Cd() As String
        Get
            Return Me.__Cd
        End Get
        Set
            Me.__Cd = value
        End Set
    End Property
    
    ''' <summary>
    ''' Pass-through to __Prtry.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Prtry() As String
        Get
            Return Me.__Prtry
        End Get
        Set
            Me.__Prtry = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashAccountType2", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class CashAccountType2
    
    ''' <summary>
    ''' Account type code as an enum, so its presence hinges on __CdSpecified rather than on
    ''' Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Cd As CashAccountType4Code
    
    ''' <summary>
    ''' Starts False; set by the Cd setter, or by the serializer when a read document contains Cd.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public __CdSpecified As Boolean
    
    ''' <summary>
    ''' Proprietary account type text, written after Cd when non-null.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Prtry As String
    
    ''' <summary>
    ''' Assigning through this property is what makes Cd appear in the XML; writing __Cd directly
    ''' leaves the flag unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Cd() As CashAccountType4Code
        Get
            Return Me.__Cd
        End Get
        Set
            Me.__Cd = value
            Me.__CdSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Pass-through to __Prtry; Nothing omits the element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Prtry() As String
        Get
            Return Me.__Prtry
        End Get
        Set
            Me.__Prtry = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="EquivalentAmount2", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Public Class EquivalentAmount2
    
    ''' <summary>
    ''' Amount child, whose currency and value are handled by ActiveOrHistoricCurrencyAndAmount,
    ''' written as Amt.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Amt", GetType(ActiveOrHistoricCurrencyAndAmount), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Amt As ActiveOrHistoricCurrencyAndAmount
    
    ''' <summary>
    ''' Currency of transfer as text, written after Amt; no check ties it to the amount's own
    ''' currency.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CcyOfTrf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CcyOfTrf As String
    
    ''' <summary>
    ''' Reading Amt creates an empty amount object if none exists, which then gets serialized as an
    ''' Amt element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If (Me.__Amt Is Nothing) Then
                Me.__Amt = New ActiveOrHistoricCurrencyAndAmount()
            End If
            Return Me.__Amt
        End Get
        Set
            Me.__Amt = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Pass-through for the transfer currency; Nothing leaves CcyOfTrf out.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CcyOfTrf() As String
        Get
            Return Me.__CcyOfTrf
        End Get
        Set
            Me.__CcyOfTrf = value
        End Set
    End Property
End Class
