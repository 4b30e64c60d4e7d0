' Defines XML-serializable data classes for the ISO 20022 pain.002.001.03 namespace: contact
' details, structured remittance information, mandate amendment details, settlement information
' and a local instrument code. In every class, the public double-underscore fields carry the
' XmlElement attributes and are what XmlSerializer reads and writes. The same-named public
' properties are marked XmlIgnore and only wrap those fields. Enum and date fields cannot be
' Nothing, so each has a companion Specified flag that decides whether the element is written, and
' the property setters switch that flag on. Getters for object-typed members create and store an
' empty instance when the field is Nothing, so merely reading them changes what gets serialized.
Imports System.Xml.Serialization
''' <summary>
''' Maps to the XML type ContactDetails2 in the pain.002.001.03 namespace. Every member is optional:
''' strings are omitted when Nothing, and the name prefix is omitted unless its Specified flag is
''' True.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ContactDetails2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ContactDetails2
    
    ''' <summary>
    ''' NamePrefix1Code is a value type, so it always holds some value; whether the NmPrfx element
    ''' appears depends only on __NmPrfxSpecified, which XmlSerializer matches to this field by the
    ''' "Specified" suffix.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NmPrfx", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __NmPrfx As NamePrefix1Code
    
    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML, but the serializer still consults it when
    ''' writing __NmPrfx and sets it to True when NmPrfx is present on reading.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __NmPrfxSpecified As Boolean
    
    ''' <summary>
    ''' With IsNullable False, a Nothing string produces no Nm element at all rather than an xsi:nil
    ''' element; an empty string still writes an empty element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Nm As String
    
    ''' <summary>
    ''' Same rule as Nm: Nothing omits PhneNb, while any string, including an empty one, is written
    ''' as element text unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PhneNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __PhneNb As String
    
    <System.Xml.Serialization.XmlElementAttribute("MobNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __MobNb As String
    
    <System.Xml.Serialization.XmlElementAttribute("FaxNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FaxNb As String
    
    <System.Xml.Serialization.XmlElementAttribute("EmailAdr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __EmailAdr As String
    
    ''' <summary>
    ''' Othr follows the same Nothing-means-absent rule as the other string fields of this class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Othr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Othr As String
    
    ''' <summary>
    ''' Assigning through this property is the usual way to make NmPrfx appear in the output,
    ''' because the setter also raises the Specified flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NmPrfx() As NamePrefix1Code
        Get
            ' When no prefix was ever set, this returns the enum's default value rather than
            ' Nothing, so callers cannot tell "unset" from "default" without checking
            ' __NmPrfxSpecified.
            Return Me.__NmPrfx
        End Get
        Set
            Me.__NmPrfx = Value
            ' The flag is only ever raised here, never lowered; to drop NmPrfx again, set
            ' __NmPrfxSpecified to False directly.
            Me.__NmPrfxSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' The string properties in this class are plain pass-throughs with no lazy creation, so
    ''' reading them never changes the serialized output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Nm() As String
        Get
            Return Me.__Nm
        End Get
        Set
            Me.__Nm = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PhneNb() As String
        Get
            Return Me.__PhneNb
        End Get
        Set
            Me.__PhneNb = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MobNb() As String
        Get
            Return Me.__MobNb
        End Get
        Set
            Me.__MobNb = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FaxNb() As String
        Get
            Return Me.__FaxNb
        End Get
        Set
            Me.__FaxNb = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EmailAdr() As String
        Get
            Return Me.__EmailAdr
        End Get
        Set
            Me.__EmailAdr = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Othr() As String
        Get
            Return Me.__Othr
        End Get
        Set
            Me.__Othr = Value
        End Set
    End Property
    
    ''' <summary>
    ''' All fields start as Nothing or False, so a freshly built instance serializes as an empty
    ''' ContactDetails2 element.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Maps to StructuredRemittanceInformation7; it groups referred documents, an amount, a creditor
''' reference, the two parties and free-text lines, all exposed through lazily creating properties.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("StructuredRemittanceInformation7", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class StructuredRemittanceInformation7
    
    ''' <summary>
    ''' The attribute names the item type, so each item in the collection is written as its own
    ''' RfrdDocInf element directly inside this element, with no wrapping element around the list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ReferredDocumentInformation3), ElementName:="RfrdDocInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RfrdDocInfCollection As ReferredDocumentInformation3Collection
    
    ''' <summary>
    ''' A single object rather than a list; when this field is Nothing no RfrdDocAmt element is
    ''' written, but the property getter below replaces Nothing with a new instance.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(RemittanceAmount1), ElementName:="RfrdDocAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RfrdDocAmt As RemittanceAmount1
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(CreditorReferenceInformation2), ElementName:="CdtrRefInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CdtrRefInf As CreditorReferenceInformation2
    
    ''' <summary>
    ''' Invcr and Invcee share the type PartyIdentification32 and differ only by element name, so
    ''' each needs its own field and attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="Invcr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Invcr As PartyIdentification32
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="Invcee", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Invcee As PartyIdentification32
    
    ''' <summary>
    ''' Each string in this collection becomes a separate AddtlRmtInf element with plain string
    ''' content, again without a wrapper element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(String), ElementName:="AddtlRmtInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __AddtlRmtInfCollection As AddtlRmtInfCollection
    
    ''' <summary>
    ''' For collections, lazy creation is harmless to the output, because an empty collection writes
    ''' no elements; callers can add items straight to the returned collection.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RfrdDocInfCollection() As ReferredDocumentInformation3Collection
        Get
            ' Testing the property against Nothing will never be True because of this branch; test
            ' the field instead when absence matters.
            If (Me.__RfrdDocInfCollection Is Nothing) Then
                Me.__RfrdDocInfCollection = New ReferredDocumentInformation3Collection
            End If
            Return Me.__RfrdDocInfCollection
        End Get
        Set
            Me.__RfrdDocInfCollection = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike the collections, reading this property when the field is Nothing stores a new empty
    ''' RemittanceAmount1, which is then serialized as an RfrdDocAmt element with no content.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RfrdDocAmt() As RemittanceAmount1
        Get
            If (Me.__RfrdDocAmt Is Nothing) Then
                Me.__RfrdDocAmt = New RemittanceAmount1
            End If
            Return Me.__RfrdDocAmt
        End Get
        Set
            Me.__RfrdDocAmt = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Same lazy pattern: after any read, CdtrRefInf is written even if nothing was filled in.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CdtrRefInf() As CreditorReferenceInformation2
        Get
            If (Me.__CdtrRefInf Is Nothing) Then
                Me.__CdtrRefInf = New CreditorReferenceInformation2
            End If
            Return Me.__CdtrRefInf
        End Get
        Set
            Me.__CdtrRefInf = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading Invcr, for example to check a name, is enough to make an Invcr element appear in the
    ''' serialized output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Invcr() As PartyIdentification32
        Get
            If (Me.__Invcr Is Nothing) Then
                Me.__Invcr = New PartyIdentification32
            End If
            Return Me.__Invcr
        End Get
        Set
            Me.__Invcr = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Same behaviour as Invcr: a read alone puts an Invcee element into the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Invcee() As PartyIdentification32
        Get
            If (Me.__Invcee Is Nothing) Then
                Me.__Invcee = New PartyIdentification32
            End If
            Return Me.__Invcee
        End Get
        Set
            Me.__Invcee = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AddtlRmtInfCollection() As AddtlRmtInfCollection
        Get
            If (Me.__AddtlRmtInfCollection Is Nothing) Then
                Me.__AddtlRmtInfCollection = New AddtlRmtInfCollection
            End If
            Return Me.__AddtlRmtInfCollection
        End Get
        Set
            Me.__AddtlRmtInfCollection = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Fields remain Nothing until a property is read or assigned, so an untouched instance
    ''' produces no child elements.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Maps to AmendmentInformationDetails6; it holds the original mandate, creditor, debtor and agent
''' details plus an optional final collection date and frequency.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("AmendmentInformationDetails6", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class AmendmentInformationDetails6
    
    ''' <summary>
    ''' A plain string; Nothing means no OrgnlMndtId element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrgnlMndtId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlMndtId As String
    
    ''' <summary>
    ''' Every object-typed field here has a lazily creating property below, so any read of it adds
    ''' the corresponding element to the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="OrgnlCdtrSchmeId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlCdtrSchmeId As PartyIdentification32
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="OrgnlCdtrAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlCdtrAgt As BranchAndFinancialInstitutionIdentification4
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccount16), ElementName:="OrgnlCdtrAgtAcct", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlCdtrAgtAcct As CashAccount16
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="OrgnlDbtr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlDbtr As PartyIdentification32
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccount16), ElementName:="OrgnlDbtrAcct", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlDbtrAcct As CashAccount16
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="OrgnlDbtrAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlDbtrAgt As BranchAndFinancialInstitutionIdentification4
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccount16), ElementName:="OrgnlDbtrAgtAcct", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlDbtrAgtAcct As CashAccount16
    
    ''' <summary>
    ''' DataType "date" makes the serializer write and read only the calendar date part, so any time
    ''' of day held in this DateTime is dropped in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrgnlFnlColltnDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlFnlColltnDt As DateTime
    
    ''' <summary>
    ''' This flag, not the stored DateTime, decides whether OrgnlFnlColltnDt is written; it starts
    ''' False even though the constructor fills the date.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlFnlColltnDtSpecified As Boolean
    
    ''' <summary>
    ''' Frequency1Code is a value type, so presence of OrgnlFrqcy depends entirely on
    ''' __OrgnlFrqcySpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrgnlFrqcy", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlFrqcy As Frequency1Code
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrgnlFrqcySpecified As Boolean
    
    ''' <summary>
    ''' A plain pass-through; setting it to Nothing omits the element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlMndtId() As String
        Get
            Return Me.__OrgnlMndtId
        End Get
        Set
            Me.__OrgnlMndtId = Value
        End Set
    End Property
    
    ''' <summary>
    ''' From here on, each getter creates and stores an empty object when its field is Nothing,
    ''' which then serializes as an element with no content.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlCdtrSchmeId() As PartyIdentification32
        Get
            If (Me.__OrgnlCdtrSchmeId Is Nothing) Then
                Me.__OrgnlCdtrSchmeId = New PartyIdentification32
            End If
            Return Me.__OrgnlCdtrSchmeId
        End Get
        Set
            Me.__OrgnlCdtrSchmeId = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlCdtrAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__OrgnlCdtrAgt Is Nothing) Then
                Me.__OrgnlCdtrAgt = New BranchAndFinancialInstitutionIdentification4
            End If
            Return Me.__OrgnlCdtrAgt
        End Get
        Set
            Me.__OrgnlCdtrAgt = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlCdtrAgtAcct() As CashAccount16
        Get
            If (Me.__OrgnlCdtrAgtAcct Is Nothing) Then
                Me.__OrgnlCdtrAgtAcct = New CashAccount16
            End If
            Return Me.__OrgnlCdtrAgtAcct
        End Get
        Set
            Me.__OrgnlCdtrAgtAcct = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlDbtr() As PartyIdentification32
        Get
            If (Me.__OrgnlDbtr Is Nothing) Then
                Me.__OrgnlDbtr = New PartyIdentification32
            End If
            Return Me.__OrgnlDbtr
        End Get
        Set
            Me.__OrgnlDbtr = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlDbtrAcct() As CashAccount16
        Get
            If (Me.__OrgnlDbtrAcct Is Nothing) Then
                Me.__OrgnlDbtrAcct = New CashAccount16
            End If
            Return Me.__OrgnlDbtrAcct
        End Get
        Set
            Me.__OrgnlDbtrAcct = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlDbtrAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__OrgnlDbtrAgt Is Nothing) Then
                Me.__OrgnlDbtrAgt = New BranchAndFinancialInstitutionIdentification4
            End If
            Return Me.__OrgnlDbtrAgt
        End Get
        Set
            Me.__OrgnlDbtrAgt = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlDbtrAgtAcct() As CashAccount16
        Get
            If (Me.__OrgnlDbtrAgtAcct Is Nothing) Then
                Me.__OrgnlDbtrAgtAcct = New CashAccount16
            End If
            Return Me.__OrgnlDbtrAgtAcct
        End Get
        Set
            Me.__OrgnlDbtrAgtAcct = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Assigning a date through this property both stores it and marks it for output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlFnlColltnDt() As DateTime
        Get
            ' Before any assignment, this returns the time at which the object was constructed,
            ' not a default DateTime.
            Return Me.__OrgnlFnlColltnDt
        End Get
        Set
            Me.__OrgnlFnlColltnDt = Value
            Me.__OrgnlFnlColltnDtSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlFnlColltnDtUtc() As DateTime
        Get
            ' ToUniversalTime treats a value whose Kind is Unspecified as local time, so results
            ' depend on the machine's time zone.
            Return Me.__OrgnlFnlColltnDt.ToUniversalTime
        End Get
        Set
            
            'Input in UTC time - set this property to convert UTC to local time
            
            Me.__OrgnlFnlColltnDt = Value.ToLocalTime
            ' Like the plain setter, this marks the date for output, so either property can be
            ' used to include the element.
            Me.__OrgnlFnlColltnDtSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Getter returns the enum default when nothing was assigned; check __OrgnlFrqcySpecified to
    ''' know whether a frequency was actually set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrgnlFrqcy() As Frequency1Code
        Get
            Return Me.__OrgnlFrqcy
        End Get
        Set
            Me.__OrgnlFrqcy = Value
            ' There is no setter path that clears the flag; reset __OrgnlFrqcySpecified directly
            ' to omit OrgnlFrqcy.
            Me.__OrgnlFrqcySpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Only the date field is initialised here; every object field stays Nothing and both Specified
    ''' flags stay False.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' Seeds the date with the current local time; it is written only if
        ' __OrgnlFnlColltnDtSpecified is later set to True directly, in which case the
        ' construction-day date goes into the XML.
        Me.__OrgnlFnlColltnDt = DateTime.Now
    End Sub
End Class

''' <summary>
''' Maps to SettlementInformation13; it holds an optional settlement method, a settlement account, a
''' clearing system and three reimbursement agents, each with its own account.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("SettlementInformation13", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class SettlementInformation13
    
    ''' <summary>
    ''' SettlementMethod1Code is a value type, so SttlmMtd is written only when __SttlmMtdSpecified
    ''' is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SttlmMtd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __SttlmMtd As SettlementMethod1Code
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __SttlmMtdSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccount16), ElementName:="SttlmAcct", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __SttlmAcct As CashAccount16
    
    ''' <summary>
    ''' ClrSys uses a separate choice type; this class places no limit on what that object contains.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(ClearingSystemIdentification3Choice), ElementName:="ClrSys", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ClrSys As ClearingSystemIdentification3Choice
    
    ''' <summary>
    ''' The instructing, instructed and third reimbursement agents each pair an agent field with an
    ''' account field of type CashAccount16, and each is written only when its field is not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="InstgRmbrsmntAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __InstgRmbrsmntAgt As BranchAndFinancialInstitutionIdentification4
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccount16), ElementName:="InstgRmbrsmntAgtAcct", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __InstgRmbrsmntAgtAcct As CashAccount16
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="InstdRmbrsmntAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __InstdRmbrsmntAgt As BranchAndFinancialInstitutionIdentification4
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccount16), ElementName:="InstdRmbrsmntAgtAcct", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __InstdRmbrsmntAgtAcct As CashAccount16
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="ThrdRmbrsmntAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ThrdRmbrsmntAgt As BranchAndFinancialInstitutionIdentification4
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(CashAccount16), ElementName:="ThrdRmbrsmntAgtAcct", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ThrdRmbrsmntAgtAcct As CashAccount16
    
    ''' <summary>
    ''' Assigning a method here raises __SttlmMtdSpecified, which is what makes the element appear.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SttlmMtd() As SettlementMethod1Code
        Get
            ' Returns the enum default while unset, indistinguishable from a deliberately chosen
            ' default without checking the flag.
            Return Me.__SttlmMtd
        End Get
        Set
            Me.__SttlmMtd = Value
            Me.__SttlmMtdSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Reading any of the object properties below stores a new empty instance, so code that only
    ''' inspects settlement details still adds elements to the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SttlmAcct() As CashAccount16
        Get
            If (Me.__SttlmAcct Is Nothing) Then
                Me.__SttlmAcct = New CashAccount16
            End If
            Return Me.__SttlmAcct
        End Get
        Set
            Me.__SttlmAcct = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Same lazy pattern: after a read, ClrSys is serialized even if no member of it was filled in.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ClrSys() As ClearingSystemIdentification3Choice
        Get
            If (Me.__ClrSys Is Nothing) Then
                Me.__ClrSys = New ClearingSystemIdentification3Choice
            End If
            Return Me.__ClrSys
        End Get
        Set
            Me.__ClrSys = Value
        End Set
    End Property
    
    ''' <summary>
    ''' The six agent and account properties below all follow the same read-creates,
    ''' assign-Nothing-removes behaviour.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property InstgRmbrsmntAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__InstgRmbrsmntAgt Is Nothing) Then
                Me.__InstgRmbrsmntAgt = New BranchAndFinancialInstitutionIdentification4
            End If
            Return Me.__InstgRmbrsmntAgt
        End Get
        Set
            Me.__InstgRmbrsmntAgt = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property InstgRmbrsmntAgtAcct() As CashAccount16
        Get
            If (Me.__InstgRmbrsmntAgtAcct Is Nothing) Then
                Me.__InstgRmbrsmntAgtAcct = New CashAccount16
            End If
            Return Me.__InstgRmbrsmntAgtAcct
        End Get
        Set
            Me.__InstgRmbrsmntAgtAcct = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property InstdRmbrsmntAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__InstdRmbrsmntAgt Is Nothing) Then
                Me.__InstdRmbrsmntAgt = New BranchAndFinancialInstitutionIdentification4
            End If
            Return Me.__InstdRmbrsmntAgt
        End Get
        Set
            Me.__InstdRmbrsmntAgt = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property InstdRmbrsmntAgtAcct() As CashAccount16
        Get
            If (Me.__InstdRmbrsmntAgtAcct Is Nothing) Then
                Me.__InstdRmbrsmntAgtAcct = New CashAccount16
            End If
            Return Me.__InstdRmbrsmntAgtAcct
        End Get
        Set
            Me.__InstdRmbrsmntAgtAcct = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ThrdRmbrsmntAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__ThrdRmbrsmntAgt Is Nothing) Then
                Me.__ThrdRmbrsmntAgt = New BranchAndFinancialInstitutionIdentification4
            End If
            Return Me.__ThrdRmbrsmntAgt
        End Get
        Set
            Me.__ThrdRmbrsmntAgt = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ThrdRmbrsmntAgtAcct() As CashAccount16
        Get
            If (Me.__ThrdRmbrsmntAgtAcct Is Nothing) Then
                Me.__ThrdRmbrsmntAgtAcct = New CashAccount16
            End If
            Return Me.__ThrdRmbrsmntAgtAcct
        End Get
        Set
            Me.__ThrdRmbrsmntAgtAcct = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Everything starts as Nothing or False, so an unused instance serializes as an empty
    ''' SettlementInformation13 element.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Maps to LocalInstrument2Choice, which holds two strings, Cd and Prtry; nothing in this class
''' stops both from being set, and any string that is not Nothing is written as its own element.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("LocalInstrument2Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class LocalInstrument2Choice
    
    ''' <summary>
    ''' Nothing here checks the Cd value against a code list; the string is written exactly as
    ''' assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Cd As String
    
    <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Prtry As String
    
    ''' <summary>
    ''' Both properties are plain pass-throughs with no lazy creation, so reading them never changes
    ''' the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Cd() As String
        Get
            Return Me.__Cd
        End Get
        Set
            Me.__Cd = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Prtry() As String
        Get
            Return Me.__Prtry
        End Get
        Set
            Me.__Prtry = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Both fields start as Nothing, so a new instance serializes with no Cd or Prtry element until
    ''' one is assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
End Class
