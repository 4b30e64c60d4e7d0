' Defines XML-serializable data classes for part of an ISO 20022 pain.002.001.03 customer payment
' status report, mapped to that schema's namespace for XmlSerializer. Each class keeps its data in
' public double-underscore fields that carry the XML mapping. The same-named public properties are
' marked XmlIgnore and just wrap those fields for code use. Getters for nested objects and
' collections create an empty instance on first read, so callers can build a deep tree by chaining
' property reads. Value-type members are paired with Boolean flags that their setters raise, and
' the serializer reads those flags to decide whether the element is written.
Imports System.Xml.Serialization


''' <summary>
''' Maps to the PartyIdentification32 schema type, which GroupHeader36 uses for InitgPty. Every
''' XmlElement here sets IsNullable to False. A member left Nothing is therefore omitted from the
''' XML rather than written with xsi:nil, so all five members are optional in output.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PartyIdentification32", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class PartyIdentification32

    ''' <summary>
    ''' A String with no Specified flag, so whether Nm appears depends only on this being Nothing.
    ''' An empty string is still written, as an empty Nm element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Nm As String

    ''' <summary>
    ''' Becomes the PstlAdr child element. It is skipped while Nothing, but once the PstlAdr
    ''' property has been read it stays non-Nothing, so even an untouched address then produces an
    ''' empty PstlAdr element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PstlAdr", GetType(PostalAddress6), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __PstlAdr As PostalAddress6

    <System.Xml.Serialization.XmlElementAttribute("Id", GetType(Party6Choice), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Id As Party6Choice

    <System.Xml.Serialization.XmlElementAttribute("CtryOfRes", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CtryOfRes As String

    <System.Xml.Serialization.XmlElementAttribute("CtctDtls", GetType(ContactDetails2), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CtctDtls As ContactDetails2

    ''' <summary>
    ''' Plain pass-through to __Nm. XmlIgnore stops the serializer from emitting the same data a
    ''' second time under the property's name.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Nm() As String
        Get
            Return Me.__Nm
        End Get
        Set(ByVal value As String)
            Me.__Nm = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PstlAdr() As PostalAddress6
        Get
            ' Creates an empty PostalAddress6 on first read, so callers can write
            ' party.PstlAdr.Something without a null check. A side effect is that merely reading
            ' this property changes the serialized output. To test whether an address exists
            ' without creating one, check __PstlAdr directly.
            If (Me.__PstlAdr Is Nothing) Then
                Me.__PstlAdr = New PostalAddress6
            End If
            Return Me.__PstlAdr
        End Get
        Set(ByVal value As PostalAddress6)
            ' Assigning Nothing removes PstlAdr from the output again, though the next read of the
            ' property recreates an empty one.
            Me.__PstlAdr = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Id() As Party6Choice
        Get
            ' Follows the same lazy-creation rule as PstlAdr. A read yields an empty Party6Choice,
            ' which serializes as an empty Id element.
            If (Me.__Id Is Nothing) Then
                Me.__Id = New Party6Choice
            End If
            Return Me.__Id
        End Get
        Set(ByVal value As Party6Choice)
            Me.__Id = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CtryOfRes() As String
        Get
            Return Me.__CtryOfRes
        End Get
        Set(ByVal value As String)
            Me.__CtryOfRes = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CtctDtls() As ContactDetails2
        Get
            ' Reading this on a party that had no contact details adds an empty CtctDtls element
            ' to the XML.
            If (Me.__CtctDtls Is Nothing) Then
                Me.__CtctDtls = New ContactDetails2
            End If
            Return Me.__CtctDtls
        End Get
        Set(ByVal value As ContactDetails2)
            Me.__CtctDtls = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer needs a parameterless constructor to build instances while reading. This one
    ''' leaves every member Nothing, so a fresh instance serializes as an element with no children.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

End Class

''' <summary>
''' Models a schema choice between a code and a proprietary text value. The two string fields are
''' independent, and neither setter clears the other, so keeping only one non-Nothing is up to the
''' caller. The serializer writes every member that is not Nothing.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="StatusReason6Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class StatusReason6Choice

    ''' <summary>
    ''' Here the code is kept as a String and written as given, unlike CreditorReferenceType1Choice,
    ''' where it is an enumeration.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Cd As String

    <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Prtry As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cd() As String
        Get
            Return Me.__Cd
        End Get
        Set(ByVal value As String)
            Me.__Cd = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prtry() As String
        Get
            Return Me.__Prtry
        End Get
        Set(ByVal value As String)
            Me.__Prtry = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class

''' <summary>
''' Choice between a DocumentType3Code value and a proprietary string. The enum is a value type and
''' can never be Nothing, so whether Cd appears in the XML is controlled by __CdSpecified instead.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CreditorReferenceType1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class CreditorReferenceType1Choice

    ''' <summary>
    ''' Serialized as the XML name of the enum member it holds. A new instance holds the enum's
    ''' default value, which stays out of the output until __CdSpecified becomes True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Cd As DocumentType3Code

    ''' <summary>
    ''' XmlSerializer pairs a member named X with one named XSpecified, here __Cd with
    ''' __CdSpecified. When writing, __Cd is emitted only if this flag is True. When reading, the
    ''' serializer sets the flag to True if a Cd element was present. XmlIgnore keeps the flag
    ''' itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CdSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Prtry As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cd() As DocumentType3Code
        Get
            Return Me.__Cd
        End Get
        Set(ByVal value As DocumentType3Code)
            ' Any assigned value, including the enum's default, marks Cd as present. Making it
            ' absent again means setting __CdSpecified to False directly, since no property clears
            ' it.
            Me.__Cd = value
            Me.__CdSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prtry() As String
        Get
            Return Me.__Prtry
        End Get
        Set(ByVal value As String)
            Me.__Prtry = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class

''' <summary>
''' Pairs a free-text account identifier with an optional scheme-name choice and an issuer string.
''' SchmeNm is the only nested object, so it is the only member whose getter creates anything.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericAccountIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class GenericAccountIdentification1

    <System.Xml.Serialization.XmlElementAttribute("Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Id As String

    <System.Xml.Serialization.XmlElementAttribute("SchmeNm", GetType(AccountSchemeName1Choice), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __SchmeNm As AccountSchemeName1Choice

    <System.Xml.Serialization.XmlElementAttribute("Issr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Issr As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Id() As String
        Get
            Return Me.__Id
        End Get
        Set(ByVal value As String)
            Me.__Id = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SchmeNm() As AccountSchemeName1Choice
        Get
            ' Reading this creates an empty AccountSchemeName1Choice, which then appears as an
            ' empty SchmeNm element. Check __SchmeNm when you only need to test for presence.
            If (Me.__SchmeNm Is Nothing) Then
                Me.__SchmeNm = New AccountSchemeName1Choice
            End If
            Return Me.__SchmeNm
        End Get
        Set(ByVal value As AccountSchemeName1Choice)
            Me.__SchmeNm = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Issr() As String
        Get
            Return Me.__Issr
        End Get
        Set(ByVal value As String)
            Me.__Issr = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class

''' <summary>
''' Status of a single transaction: identifiers linking back to the instruction being reported on, a
''' status code, repeating reason and charge lists, an acceptance time and references. It combines
''' three ways of deciding presence. Strings and objects are written unless Nothing, TxSts and
''' AccptncDtTm follow Specified flags, and the two collections write one element per item.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PaymentTransactionInformation25", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class PaymentTransactionInformation25

    <System.Xml.Serialization.XmlElementAttribute("StsId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __StsId As String

    <System.Xml.Serialization.XmlElementAttribute("OrgnlInstrId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __OrgnlInstrId As String

    <System.Xml.Serialization.XmlElementAttribute("OrgnlEndToEndId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __OrgnlEndToEndId As String

    ''' <summary>
    ''' Enum status code that is written only when __TxStsSpecified is True. The TxSts setter sets
    ''' that flag, and so does the deserializer when it finds a TxSts element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TxSts", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __TxSts As TransactionIndividualStatus3Code

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __TxStsSpecified As Boolean

    ''' <summary>
    ''' XmlElement on a collection member makes the serializer write each item as its own StsRsnInf
    ''' element directly inside this object, with no wrapping list element. GetType names
    ''' StatusReasonInformation8 as the item type. An empty collection writes nothing. When reading,
    ''' the serializer adds one item for each StsRsnInf element it finds.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("StsRsnInf", GetType(StatusReasonInformation8), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __StsRsnInfCollection As StatusReasonInformation8Collection

    ''' <summary>
    ''' Repeated ChrgsInf elements, laid out the same way as StsRsnInf. With zero items, no ChrgsInf
    ''' element appears.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ChrgsInf", GetType(ChargesInformation5), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __ChrgsInfCollection As ChargesInformation5Collection

    ''' <summary>
    ''' DataType dateTime makes the serializer write this Date as xs:dateTime text. It is written
    ''' only while __AccptncDtTmSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AccptncDtTm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __AccptncDtTm As Date

    ''' <summary>
    ''' Both the AccptncDtTm setter and the AccptncDtTmUtc setter turn this flag on. Nothing here
    ''' turns it off again.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __AccptncDtTmSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("AcctSvcrRef", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __AcctSvcrRef As String

    <System.Xml.Serialization.XmlElementAttribute("ClrSysRef", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __ClrSysRef As String

    <System.Xml.Serialization.XmlElementAttribute("OrgnlTxRef", GetType(OriginalTransactionReference13), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __OrgnlTxRef As OriginalTransactionReference13

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property StsId() As String
        Get
            Return Me.__StsId
        End Get
        Set(ByVal value As String)
            Me.__StsId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrgnlInstrId() As String
        Get
            Return Me.__OrgnlInstrId
        End Get
        Set(ByVal value As String)
            Me.__OrgnlInstrId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrgnlEndToEndId() As String
        Get
            Return Me.__OrgnlEndToEndId
        End Get
        Set(ByVal value As String)
            Me.__OrgnlEndToEndId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TxSts() As TransactionIndividualStatus3Code
        Get
            Return Me.__TxSts
        End Get
        Set(ByVal value As TransactionIndividualStatus3Code)
            Me.__TxSts = value
            Me.__TxStsSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property StsRsnInfCollection() As StatusReasonInformation8Collection
        Get
            ' Unlike the nested-object getters, lazily creating an empty collection here leaves
            ' the XML unchanged, because an empty collection emits no StsRsnInf elements.
            If (Me.__StsRsnInfCollection Is Nothing) Then
                Me.__StsRsnInfCollection = New StatusReasonInformation8Collection
            End If
            Return Me.__StsRsnInfCollection
        End Get
        Set(ByVal value As StatusReasonInformation8Collection)
            Me.__StsRsnInfCollection = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ChrgsInfCollection() As ChargesInformation5Collection
        Get
            If (Me.__ChrgsInfCollection Is Nothing) Then
                Me.__ChrgsInfCollection = New ChargesInformation5Collection
            End If
            Return Me.__ChrgsInfCollection
        End Get
        Set(ByVal value As ChargesInformation5Collection)
            Me.__ChrgsInfCollection = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AccptncDtTm() As Date
        Get
            Return Me.__AccptncDtTm
        End Get
        Set(ByVal value As Date)
            Me.__AccptncDtTm = value
            Me.__AccptncDtTmSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' A second view of the same stored field, converted on every access rather than stored
    ''' separately. ToUniversalTime treats a Date whose Kind is Unspecified as local time. For
    ''' example, on a machine at UTC+2, a stored 12:00 local is returned as 10:00 UTC.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AccptncDtTmUtc() As Date
        Get
            Return Me.__AccptncDtTm.ToUniversalTime()
        End Get
        Set(ByVal value As Date)
            ' The incoming value is converted to local time before it is stored. Passing 10:00
            ' with Kind Utc on a UTC+2 machine leaves AccptncDtTm reading 12:00. ToLocalTime
            ' treats a value with Kind Unspecified as UTC, so it is shifted the same way.
            Me.__AccptncDtTm = value.ToLocalTime()
            Me.__AccptncDtTmSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AcctSvcrRef() As String
        Get
            Return Me.__AcctSvcrRef
        End Get
        Set(ByVal value As String)
            Me.__AcctSvcrRef = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ClrSysRef() As String
        Get
            Return Me.__ClrSysRef
        End Get
        Set(ByVal value As String)
            Me.__ClrSysRef = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrgnlTxRef() As OriginalTransactionReference13
        Get
            ' Reading this creates an empty OriginalTransactionReference13, which then serializes
            ' as an empty OrgnlTxRef element.
            If (Me.__OrgnlTxRef Is Nothing) Then
                Me.__OrgnlTxRef = New OriginalTransactionReference13
            End If
            Return Me.__OrgnlTxRef
        End Get
        Set(ByVal value As OriginalTransactionReference13)
            Me.__OrgnlTxRef = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' Seeds the acceptance time with the current local time, so reading AccptncDtTm on a fresh
        ' object gives a current time rather than Date's minimum value. It does not raise
        ' __AccptncDtTmSpecified, so the seeded time is not written unless a setter runs or the
        ' flag is set directly.
        Me.__AccptncDtTm = System.DateTime.Now
    End Sub

End Class

''' <summary>
''' Same code-or-proprietary shape as StatusReason6Choice, with both sides held as strings. Each
''' element's presence depends only on whether its field is Nothing.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ClearingSystemIdentification2Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ClearingSystemIdentification2Choice

    <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Cd As String

    <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Prtry As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cd() As String
        Get
            Return Me.__Cd
        End Get
        Set(ByVal value As String)
            Me.__Cd = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prtry() As String
        Get
            Return Me.__Prtry
        End Get
        Set(ByVal value As String)
            Me.__Prtry = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class

''' <summary>
''' Header for the whole report: message identifier, creation time, initiating party and three agent
''' slots. Its attributes use the short forms XmlElement, XmlIgnore and EditorBrowsable, which name
''' the same attribute classes as the longer spellings used in the other classes.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="GroupHeader36", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class GroupHeader36

    <System.Xml.Serialization.XmlElement("MsgId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __MsgId As String

    ''' <summary>
    ''' Creation time, written as xs:dateTime text only while __CreDtTmSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("CreDtTm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CreDtTm As Date

    <System.Xml.Serialization.XmlIgnore(), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CreDtTmSpecified As Boolean

    ''' <summary>
    ''' Nested party. Together with PartyIdentification32's own lazy getters, reading a chain such
    ''' as header.InitgPty.PstlAdr creates both intermediate objects and adds both InitgPty and
    ''' PstlAdr elements to the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("InitgPty", GetType(PartyIdentification32), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __InitgPty As PartyIdentification32

    ''' <summary>
    ''' FwdgAgt, DbtrAgt and CdtrAgt share one type but are separate fields and separate elements.
    ''' If the same instance is assigned to two of them, both elements serialize the same data.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("FwdgAgt", GetType(BranchAndFinancialInstitutionIdentification4), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __FwdgAgt As BranchAndFinancialInstitutionIdentification4

    <System.Xml.Serialization.XmlElement("DbtrAgt", GetType(BranchAndFinancialInstitutionIdentification4), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DbtrAgt As BranchAndFinancialInstitutionIdentification4

    <System.Xml.Serialization.XmlElement("CdtrAgt", GetType(BranchAndFinancialInstitutionIdentification4), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __CdtrAgt As BranchAndFinancialInstitutionIdentification4

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property MsgId() As String
        Get
            Return Me.__MsgId
        End Get
        Set(ByVal value As String)
            Me.__MsgId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property CreDtTm() As Date
        Get
            Return Me.__CreDtTm
        End Get
        Set(ByVal value As Date)
            ' Setting any value marks CreDtTm for output. Only this setter and CreDtTmUtc's setter
            ' raise the flag.
            Me.__CreDtTm = value
            Me.__CreDtTmSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property CreDtTmUtc() As Date
        Get
            ' UTC view of the stored creation time, computed on every read. With the constructor's
            ' DateTime.Now value, Kind is Local, so at UTC-5 a stored 09:00 is returned as 14:00
            ' UTC.
            Return Me.__CreDtTm.ToUniversalTime()
        End Get
        Set(ByVal value As Date)
            ' Stores the local-time equivalent and flags the element for output. Writing 14:00 UTC
            ' here at UTC-5 stores 09:00.
            Me.__CreDtTm = value.ToLocalTime()
            Me.__CreDtTmSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property InitgPty() As PartyIdentification32
        Get
            ' Lazily creates the initiating party. After this read, an InitgPty element is written
            ' even if none of its members were filled in.
            If (Me.__InitgPty Is Nothing) Then
                Me.__InitgPty = New PartyIdentification32
            End If
            Return Me.__InitgPty
        End Get
        Set(ByVal value As PartyIdentification32)
            Me.__InitgPty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property FwdgAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__FwdgAgt Is Nothing) Then
                Me.__FwdgAgt = New BranchAndFinancialInstitutionIdentification4
            End If
            Return Me.__FwdgAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me.__FwdgAgt = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property DbtrAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__DbtrAgt Is Nothing) Then
                Me.__DbtrAgt = New BranchAndFinancialInstitutionIdentification4
            End If
            Return Me.__DbtrAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me.__DbtrAgt = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property CdtrAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            If (Me.__CdtrAgt Is Nothing) Then
                Me.__CdtrAgt = New BranchAndFinancialInstitutionIdentification4
            End If
            Return Me.__CdtrAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me.__CdtrAgt = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' Seeds CreDtTm with the current local time for code that reads it before assigning one.
        ' Because __CreDtTmSpecified stays False, a header whose time was never set through a
        ' property still omits CreDtTm from the XML.
        Me.__CreDtTm = System.DateTime.Now
    End Sub

End Class

''' <summary>
''' Amount whose currency is carried as an XML attribute of the same element rather than as a child.
''' Serialized, it is one element with a Ccy attribute and the amount, for example 125.50, as its
''' text.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ActiveOrHistoricCurrencyAndAmount", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ActiveOrHistoricCurrencyAndAmount

    ''' <summary>
    ''' XmlAttribute puts this on the enclosing element as the Ccy attribute. While it is Nothing,
    ''' the attribute is left off.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("Ccy", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Ccy As String

    ''' <summary>
    ''' XmlText makes the decimal the element's text content, so this class produces no child
    ''' elements. With DataType decimal it is written in xs:decimal form, using a period as the
    ''' separator whatever the machine's culture.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="decimal"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Value As Decimal

    ''' <summary>
    ''' Set by the Value setter, following the same XSpecified naming pattern as the flags on
    ''' element members.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __ValueSpecified As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Ccy() As String
        Get
            Return Me.__Ccy
        End Get
        Set(ByVal value As String)
            Me.__Ccy = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As Decimal
        Get
            Return Me.__Value
        End Get
        Set(ByVal value As Decimal)
            ' Assigning 0 still raises __ValueSpecified, so a zero amount counts as given rather
            ' than unset.
            Me.__Value = value
            Me.__ValueSpecified = True
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class

''' <summary>
''' Top-level content of the report: one group header, one block of group information and status,
''' and any number of payment information blocks. The XmlType attribute maps it to the schema's
''' CustomerPaymentStatusReportV03 type.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CustomerPaymentStatusReportV03", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class CustomerPaymentStatusReportV03

    ''' <summary>
    ''' Header object. Reading GrpHdr on a new report creates it along with its seeded creation
    ''' time, but that time stays out of the XML until CreDtTm or CreDtTmUtc is assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("GrpHdr", GetType(GroupHeader36), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __GrpHdr As GroupHeader36

    <System.Xml.Serialization.XmlElementAttribute("OrgnlGrpInfAndSts", GetType(OriginalGroupInformation20), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __OrgnlGrpInfAndSts As OriginalGroupInformation20

    ''' <summary>
    ''' Zero or more OrgnlPmtInfAndSts elements written directly inside the report, with no wrapper.
    ''' The field name ends in Collection, but the element name does not.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrgnlPmtInfAndSts", GetType(OriginalPaymentInformation1), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __OrgnlPmtInfAndStsCollection As OriginalPaymentInformation1Collection

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property GrpHdr() As GroupHeader36
        Get
            If (Me.__GrpHdr Is Nothing) Then
                Me.__GrpHdr = New GroupHeader36
            End If
            Return Me.__GrpHdr
        End Get
        Set(ByVal value As GroupHeader36)
            Me.__GrpHdr = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrgnlGrpInfAndSts() As OriginalGroupInformation20
        Get
            ' Reading this on a fresh report creates an OriginalGroupInformation20, so an
            ' OrgnlGrpInfAndSts element is always written after that first read.
            If (Me.__OrgnlGrpInfAndSts Is Nothing) Then
                Me.__OrgnlGrpInfAndSts = New OriginalGroupInformation20
            End If
            Return Me.__OrgnlGrpInfAndSts
        End Get
        Set(ByVal value As OriginalGroupInformation20)
            Me.__OrgnlGrpInfAndSts = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrgnlPmtInfAndStsCollection() As OriginalPaymentInformation1Collection
        Get
            ' Creating an empty collection here does not add any element to the output.
            If (Me.__OrgnlPmtInfAndStsCollection Is Nothing) Then
                Me.__OrgnlPmtInfAndStsCollection = New OriginalPaymentInformation1Collection
            End If
            Return Me.__OrgnlPmtInfAndStsCollection
        End Get
        Set(ByVal value As OriginalPaymentInformation1Collection)
            Me.__OrgnlPmtInfAndStsCollection = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class

''' <summary>
''' Count and control sum for the transactions carrying one status code. The count is text and is
''' written exactly as assigned, while the status and control sum are value types gated by Specified
''' flags.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="NumberOfTransactionsPerStatus3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class NumberOfTransactionsPerStatus3

    ''' <summary>
    ''' String rather than an integer, so no numeric check applies. Assigning "12" writes 12, and
    ''' assigning "012" writes 012 unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DtldNbOfTxs", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DtldNbOfTxs As String

    <System.Xml.Serialization.XmlElementAttribute("DtldSts", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DtldSts As TransactionIndividualStatus3Code

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DtldStsSpecified As Boolean

    ''' <summary>
    ''' Decimal control sum, serialized as xs:decimal text and written only while
    ''' __DtldCtrlSumSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DtldCtrlSum", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DtldCtrlSum As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DtldCtrlSumSpecified As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DtldNbOfTxs() As String
        Get
            Return Me.__DtldNbOfTxs
        End Get
        Set(ByVal value As String)
            Me.__DtldNbOfTxs = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DtldSts() As TransactionIndividualStatus3Code
        Get
            Return Me.__DtldSts
        End Get
        Set(ByVal value As TransactionIndividualStatus3Code)
            ' Raises __DtldStsSpecified so the status code is written, even when the assigned
            ' value is the enum's default.
            Me.__DtldSts = value
            Me.__DtldStsSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DtldCtrlSum() As Decimal
        Get
            Return Me.__DtldCtrlSum
        End Get
        Set(ByVal value As Decimal)
            ' Assigning zero still sets the flag, so a DtldCtrlSum of 0 is written as an explicit
            ' element rather than left out.
            Me.__DtldCtrlSum = value
            Me.__DtldCtrlSumSpecified = True
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class
