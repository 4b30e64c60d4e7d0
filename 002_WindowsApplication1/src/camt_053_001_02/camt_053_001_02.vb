' Maps part of the ISO 20022 camt.053.001.02 bank-to-customer statement XML onto classes that
' XmlSerializer can read and write, with Document as the root element holding a BkToCstmrStmt
' child. Each class pairs public fields, which carry the XmlElement attributes that name the
' elements and namespace, with XmlIgnore properties meant for code, so the serializer reads and
' writes only the fields. Reference-type properties create an empty child object the first time
' they are read, which also makes that child appear in the next serialized output. Value-type
' members such as enums and dates carry a paired Specified flag that their property setters raise,
' and that flag alone decides whether the element is written.
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.Xml.Schema






Namespace camt_053_001_02


    ''' <summary>
    ''' PostalAddress6 maps the PostalAddress6 XML type: every address part except the type code is
    ''' an optional string that is omitted while Nothing, and the type code, being an enum, depends
    ''' on its Specified flag to be written. BranchData2 below holds one through its PstlAdr
    ''' property.
    ''' </summary>
    <System.SerializableAttribute(), _
        System.Xml.Serialization.XmlTypeAttribute(TypeName:="PostalAddress6", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
       System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class PostalAddress6



#Region "Fields"
        ''' <summary>
        ''' An enum field can never be Nothing, so XmlSerializer looks for a Boolean member named
        ''' after it plus "Specified" and writes AdrTp only when objAdrTpSpecified is True; with the
        ''' flag False the element is left out even though this field still holds the enum's default
        ''' value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AdrTp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAdrTp As AddressType2Code
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; when reading, the serializer sets it
        ''' True only if an AdrTp element was present, so code can tell a missing type code from one
        ''' that merely equals the enum's first value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAdrTpSpecified As Boolean
        ''' <summary>
        ''' Because IsNullable is False, a Nothing string is skipped entirely rather than written as
        ''' an xsi:nil element, while an empty string still produces an empty Dept element; the same
        ''' holds for every string field in this file.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Dept", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDept As String
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="SubDept", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSubDept As String
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="StrtNm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objStrtNm As String
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="BldgNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBldgNb As String
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="PstCd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPstCd As String
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="TwnNm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTwnNm As String
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CtrySubDvsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCtrySubDvsn As String
        ''' <summary>
        ''' Form Qualified puts Ctry, like every element here, in the camt.053.001.02 namespace, so
        ''' a document using an unqualified or different namespace will not fill these fields on
        ''' deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ctry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCtry As String
        ''' <summary>
        ''' With XmlElement on a collection member, each String item is written as its own AdrLine
        ''' element directly inside the address, with no wrapping element, and repeated AdrLine
        ''' elements are gathered back into this collection on reading; Nothing or an empty
        ''' collection writes no AdrLine at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(String), ElementName:="AdrLine", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAdrLineCollection As AdrLineCollection
#End Region

#Region "Properties"
        ''' <summary>
        ''' The setter raises objAdrTpSpecified as well as storing the value, so assigning through
        ''' AdrTp is what makes the code appear in output; assigning objAdrTp directly leaves the
        ''' flag unchanged, and the getter does not look at the flag at all.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AdrTp() As AddressType2Code
            Get
                Return Me.objAdrTp
            End Get
            Set(ByVal value As AddressType2Code)
                Me.objAdrTp = value
                Me.objAdrTpSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Plain pass-through with no checks on length or content; setting Nothing removes Dept
        ''' from the next serialization, since the field is what the serializer reads.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Dept() As String
            Get
                Return Me.objDept
            End Get
            Set(ByVal value As String)
                Me.objDept = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SubDept() As String
            Get
                Return Me.objSubDept
            End Get
            Set(ByVal value As String)
                Me.objSubDept = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property StrtNm() As String
            Get
                Return Me.objStrtNm
            End Get
            Set(ByVal value As String)
                Me.objStrtNm = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BldgNb() As String
            Get
                Return Me.objBldgNb
            End Get
            Set(ByVal value As String)
                Me.objBldgNb = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PstCd() As String
            Get
                Return Me.objPstCd
            End Get
            Set(ByVal value As String)
                Me.objPstCd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TwnNm() As String
            Get
                Return Me.objTwnNm
            End Get
            Set(ByVal value As String)
                Me.objTwnNm = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CtrySubDvsn() As String
            Get
                Return Me.objCtrySubDvsn
            End Get
            Set(ByVal value As String)
                Me.objCtrySubDvsn = value
            End Set
        End Property

        ''' <summary>
        ''' Ctry is stored as given, with no casing or format check, so whatever string is assigned
        ''' is written verbatim into the Ctry element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Ctry() As String
            Get
                Return Me.objCtry
            End Get
            Set(ByVal value As String)
                Me.objCtry = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the string members, this getter never returns Nothing: on first read it stores a
        ''' new empty collection and returns that same instance afterwards, so lines added to the
        ''' returned object are the ones serialized. The setter accepts Nothing, which the next read
        ''' replaces with a fresh empty collection.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AdrLineCollection() As AdrLineCollection
            Get
                If (Me.objAdrLineCollection Is Nothing) Then
                    Me.objAdrLineCollection = New AdrLineCollection()
                End If
                Return Me.objAdrLineCollection
            End Get
            Set(ByVal value As AdrLineCollection)
                Me.objAdrLineCollection = value
            End Set
        End Property
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Leaves every field unset and objAdrTpSpecified False, so a new address referenced from a
        ''' parent serializes as an empty PostalAddress6 element with no children.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

    End Class


    ''' <summary>
    ''' Every member of StructuredRemittanceInformation7 is a reference type, so presence in the XML
    ''' is decided solely by whether each field is Nothing, and there are no Specified flags to
    ''' maintain.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="StructuredRemittanceInformation7", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class StructuredRemittanceInformation7

#Region "Fields"

        ''' <summary>
        ''' Each ReferredDocumentInformation3 item in this collection is written as a separate
        ''' RfrdDocInf element directly under the parent, in collection order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(ReferredDocumentInformation3), ElementName:="RfrdDocInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRfrdDocInfCollection As ReferredDocumentInformation3Collection

        <System.Xml.Serialization.XmlElementAttribute(GetType(RemittanceAmount1), ElementName:="RfrdDocAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRfrdDocAmt As RemittanceAmount1

        <System.Xml.Serialization.XmlElementAttribute(GetType(CreditorReferenceInformation2), ElementName:="CdtrRefInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtrRefInf As CreditorReferenceInformation2

        ''' <summary>
        ''' Invcr and Invcee below share the type PartyIdentification32 but map to differently named
        ''' elements, so the same class is serialized under whichever element name the holding field
        ''' declares.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="Invcr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objInvcr As PartyIdentification32

        <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="Invcee", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objInvcee As PartyIdentification32

        ''' <summary>
        ''' Free-text remittance lines; each String item becomes one AddtlRmtInf element, and no
        ''' limit on the number of items is enforced here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(String), ElementName:="AddtlRmtInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAddtlRmtInfCollection As AddtlRmtInfCollection

#End Region

#Region "Properties"
        ''' <summary>
        ''' Same lazy pattern as the other getters: the first read creates and stores an empty
        ''' collection, so callers can add items without a Nothing check.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RfrdDocInfCollection() As ReferredDocumentInformation3Collection
            Get
                If (Me.objRfrdDocInfCollection Is Nothing) Then
                    Me.objRfrdDocInfCollection = New ReferredDocumentInformation3Collection()
                End If
                Return Me.objRfrdDocInfCollection
            End Get
            Set(ByVal value As ReferredDocumentInformation3Collection)
                Me.objRfrdDocInfCollection = value
            End Set
        End Property

        ''' <summary>
        ''' Reading RfrdDocAmt only to inspect it creates an empty RemittanceAmount1 and stores it,
        ''' so an RfrdDocAmt element is then written on the next serialization; test objRfrdDocAmt
        ''' directly to check presence without that side effect.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RfrdDocAmt() As RemittanceAmount1
            Get
                If (Me.objRfrdDocAmt Is Nothing) Then
                    Me.objRfrdDocAmt = New RemittanceAmount1()
                End If
                Return Me.objRfrdDocAmt
            End Get
            Set(ByVal value As RemittanceAmount1)
                Me.objRfrdDocAmt = value
            End Set
        End Property

        ''' <summary>
        ''' As with RfrdDocAmt, the first read stores a new CreditorReferenceInformation2, turning
        ''' an absent CdtrRefInf into an empty one in later output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtrRefInf() As CreditorReferenceInformation2
            Get
                If (Me.objCdtrRefInf Is Nothing) Then
                    Me.objCdtrRefInf = New CreditorReferenceInformation2()
                End If
                Return Me.objCdtrRefInf
            End Get
            Set(ByVal value As CreditorReferenceInformation2)
                Me.objCdtrRefInf = value
            End Set
        End Property

        ''' <summary>
        ''' Invcr and Invcee each fill their own field, so the two parties are separate instances
        ''' unless the same object is passed to both setters, in which case changes through one
        ''' property show up in both elements.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Invcr() As PartyIdentification32
            Get
                If (Me.objInvcr Is Nothing) Then
                    Me.objInvcr = New PartyIdentification32()
                End If
                Return Me.objInvcr
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.objInvcr = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Invcee() As PartyIdentification32
            Get
                If (Me.objInvcee Is Nothing) Then
                    Me.objInvcee = New PartyIdentification32()
                End If
                Return Me.objInvcee
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.objInvcee = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored collection after creating it on first use; replacing it through the
        ''' setter discards any items added to the previous instance.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AddtlRmtInfCollection() As AddtlRmtInfCollection
            Get
                If (Me.objAddtlRmtInfCollection Is Nothing) Then
                    Me.objAddtlRmtInfCollection = New AddtlRmtInfCollection()
                End If
                Return Me.objAddtlRmtInfCollection
            End Get
            Set(ByVal value As AddtlRmtInfCollection)
                Me.objAddtlRmtInfCollection = value
            End Set
        End Property
#End Region

#Region "Constructors"
        ''' <summary>
        ''' No members are initialised, so reading nothing through the properties keeps every
        ''' element absent.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' ProprietaryReference1 holds two free-text strings, Tp and Ref, each written only when not
    ''' Nothing; no validation or pairing between them is enforced here, so either can be set alone.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryReference1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryReference1

#Region "Fields"

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ref", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRef As String

#End Region

#Region "Properties"
        ''' <summary>
        ''' Plain pass-through to objTp; the serializer never calls this property because of
        ''' XmlIgnore.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As String
            Get
                Return Me.objTp
            End Get
            Set(ByVal value As String)
                Me.objTp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Ref() As String
            Get
                Return Me.objRef
            End Get
            Set(ByVal value As String)
                Me.objRef = value
            End Set
        End Property

#End Region

#Region "Constructors"
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

    End Class


    ''' <summary>
    ''' DateAndPlaceOfBirth combines a birth date, which uses the Specified pattern because Date is
    ''' a value type, with three optional strings. BirthDt and BirthDtUtc are two views of the one
    ''' stored date.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DateAndPlaceOfBirth", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class DateAndPlaceOfBirth

#Region "Fields"

        ''' <summary>
        ''' DataType date makes the serializer write only the calendar date in yyyy-MM-dd form, so
        ''' any time of day held in objBirthDt is dropped on output and reads back as midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="BirthDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="date"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBirthDt As Date

        ''' <summary>
        ''' Only the BirthDt and BirthDtUtc setters raise this flag; until then the BirthDt element
        ''' is omitted whatever objBirthDt holds.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBirthDtSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="PrvcOfBirth", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrvcOfBirth As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CityOfBirth", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCityOfBirth As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CtryOfBirth", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCtryOfBirth As String

#End Region

#Region "Properties"
        ''' <summary>
        ''' Stores the value unchanged and marks it Specified; the getter returns objBirthDt even
        ''' while the flag is False, which after construction is the creation-time placeholder
        ''' rather than a real birth date.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BirthDt() As Date
            Get
                Return Me.objBirthDt
            End Get
            Set(ByVal value As Date)
                Me.objBirthDt = value
                Me.objBirthDtSpecified = True
            End Set
        End Property


        ''' <summary>
        ''' Converts on the way in and out, so the stored field is always local time when set
        ''' through here. With a local offset of +01:00, a stored 1980-05-04 00:00 reads as
        ''' 1980-05-03 23:00 UTC, and setting 1980-05-03 23:00 with Kind Utc stores 1980-05-04 00:00
        ''' local. Because only the date part is serialized, a value near midnight can end up
        ''' written as a different calendar day depending on which property set it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BirthDtUtc() As Date
            Get
                Return Me.objBirthDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objBirthDt = value.ToLocalTime
                Me.objBirthDtSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Plain pass-through; Nothing omits PrvcOfBirth from the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PrvcOfBirth() As String
            Get
                Return Me.objPrvcOfBirth
            End Get
            Set(ByVal value As String)
                Me.objPrvcOfBirth = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CityOfBirth() As String
            Get
                Return Me.objCityOfBirth
            End Get
            Set(ByVal value As String)
                Me.objCityOfBirth = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CtryOfBirth() As String
            Get
                Return Me.objCtryOfBirth
            End Get
            Set(ByVal value As String)
                Me.objCtryOfBirth = value
            End Set
        End Property
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Sets objBirthDt to the current local date and time but leaves objBirthDtSpecified False,
        ''' so no BirthDt element is written until a date is assigned through BirthDt or BirthDtUtc
        ''' or the flag is raised directly.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.objBirthDt = Date.Now
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' CashBalance3 mixes lazily created child objects with one enum, CdtDbtInd, whose output
    ''' depends on its Specified flag, so a balance built through the properties only writes the
    ''' indicator once it has been assigned.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashBalance3", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashBalance3

#Region "Fields"

        <System.Xml.Serialization.XmlElementAttribute(GetType(BalanceType12), ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As BalanceType12

        <System.Xml.Serialization.XmlElementAttribute(GetType(CreditLine2), ElementName:="CdtLine", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtLine As CreditLine2

        <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAmt As ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' Enum field written only while objCdtDbtIndSpecified is True; reading a document without
        ''' CdtDbtInd leaves this at the enum's default value with the flag False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtInd As CreditDebitCode

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdtDbtIndSpecified As Boolean

        ''' <summary>
        ''' The Dt element is a DateAndDateTimeChoice object rather than a Date, so the choice
        ''' between date forms is held by that class and not by a flag here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(DateAndDateTimeChoice), ElementName:="Dt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDt As DateAndDateTimeChoice

        ''' <summary>
        ''' Each CashBalanceAvailability2 item becomes its own Avlbty element under the balance;
        ''' Nothing or an empty collection writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(CashBalanceAvailability2), ElementName:="Avlbty", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAvlbtyCollection As CashBalanceAvailability2Collection

#End Region

#Region "Properties"
        ''' <summary>
        ''' First read stores a new BalanceType12, so code that only reads Tp still causes an empty
        ''' Tp element to be serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As BalanceType12
            Get
                If (Me.objTp Is Nothing) Then
                    Me.objTp = New BalanceType12()
                End If
                Return Me.objTp
            End Get
            Set(ByVal value As BalanceType12)
                Me.objTp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtLine() As CreditLine2
            Get
                If (Me.objCdtLine Is Nothing) Then
                    Me.objCdtLine = New CreditLine2()
                End If
                Return Me.objCdtLine
            End Get
            Set(ByVal value As CreditLine2)
                Me.objCdtLine = value
            End Set
        End Property

        ''' <summary>
        ''' Amt creates its ActiveOrHistoricCurrencyAndAmount on first read in the same way; the
        ''' amount's own content is defined by that class.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                If (Me.objAmt Is Nothing) Then
                    Me.objAmt = New ActiveOrHistoricCurrencyAndAmount()
                End If
                Return Me.objAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.objAmt = value
            End Set
        End Property

        ''' <summary>
        ''' Setting through the property raises objCdtDbtIndSpecified; assigning the field directly
        ''' or setting the flag False is the only way to keep a value in memory without writing it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return Me.objCdtDbtInd
            End Get
            Set(ByVal value As CreditDebitCode)
                Me.objCdtDbtInd = value
                Me.objCdtDbtIndSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Lazy like the others: reading Dt turns a missing date into an empty
        ''' DateAndDateTimeChoice element on output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Dt() As DateAndDateTimeChoice
            Get
                If (Me.objDt Is Nothing) Then
                    Me.objDt = New DateAndDateTimeChoice()
                End If
                Return Me.objDt
            End Get
            Set(ByVal value As DateAndDateTimeChoice)
                Me.objDt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AvlbtyCollection() As CashBalanceAvailability2Collection
            Get
                If (Me.objAvlbtyCollection Is Nothing) Then
                    Me.objAvlbtyCollection = New CashBalanceAvailability2Collection()
                End If
                Return Me.objAvlbtyCollection
            End Get
            Set(ByVal value As CashBalanceAvailability2Collection)
                Me.objAvlbtyCollection = value
            End Set
        End Property
#End Region

#Region "Constructors"
        ''' <summary>
        ''' All fields start unset and objCdtDbtIndSpecified False, so nothing but the CashBalance3
        ''' element itself is written for a fresh instance.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' GenericPersonIdentification1 holds an identifier string, an optional issuer string and a
    ''' scheme-name choice object that is created on first read; the two strings stay Nothing and
    ''' omitted until assigned.
    ''' </summary>
    <System.SerializableAttribute(), _
   System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericPersonIdentification1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class GenericPersonIdentification1

#Region "Fields"

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objId As String

        <System.Xml.Serialization.XmlElementAttribute(GetType(PersonIdentificationSchemeName1Choice), ElementName:="SchmeNm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSchmeNm As PersonIdentificationSchemeName1Choice

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objIssr As String

#End Region

#Region "Properties"
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Id() As String
            Get
                Return Me.objId
            End Get
            Set(ByVal value As String)
                Me.objId = value
            End Set
        End Property

        ''' <summary>
        ''' First read stores a new PersonIdentificationSchemeName1Choice, which makes a SchmeNm
        ''' element appear in later output even if nothing inside it is set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property SchmeNm() As PersonIdentificationSchemeName1Choice
            Get
                If (Me.objSchmeNm Is Nothing) Then
                    Me.objSchmeNm = New PersonIdentificationSchemeName1Choice()
                End If
                Return Me.objSchmeNm
            End Get
            Set(ByVal value As PersonIdentificationSchemeName1Choice)
                Me.objSchmeNm = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Issr() As String
            Get
                Return Me.objIssr
            End Get
            Set(ByVal value As String)
                Me.objIssr = value
            End Set
        End Property

#End Region

#Region "Constructors"
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' AmountAndCurrencyExchangeDetails4 pairs a free-text type with an amount and
    ''' currency-exchange details; the amount uses the same ActiveOrHistoricCurrencyAndAmount class
    ''' as CashBalance3.Amt.
    ''' </summary>
    <System.SerializableAttribute(), _
   System.Xml.Serialization.XmlTypeAttribute(TypeName:="AmountAndCurrencyExchangeDetails4", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountAndCurrencyExchangeDetails4

#Region "Fields"

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As String

        <System.Xml.Serialization.XmlElementAttribute(GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAmt As ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlElementAttribute(GetType(CurrencyExchange5), ElementName:="CcyXchg", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCcyXchg As CurrencyExchange5

#End Region

#Region "Properties"
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As String
            Get
                Return Me.objTp
            End Get
            Set(ByVal value As String)
                Me.objTp = value
            End Set
        End Property

        ''' <summary>
        ''' Reading Amt creates and stores an empty amount object, so the Amt element is then
        ''' written even without a value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                If (Me.objAmt Is Nothing) Then
                    Me.objAmt = New ActiveOrHistoricCurrencyAndAmount()
                End If
                Return Me.objAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.objAmt = value
            End Set
        End Property

        ''' <summary>
        ''' The exchange details are created on first read as well; test objCcyXchg for Nothing to
        ''' check whether a document supplied CcyXchg without adding one.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CcyXchg() As CurrencyExchange5
            Get
                If (Me.objCcyXchg Is Nothing) Then
                    Me.objCcyXchg = New CurrencyExchange5()
                End If
                Return Me.objCcyXchg
            End Get
            Set(ByVal value As CurrencyExchange5)
                Me.objCcyXchg = value
            End Set
        End Property

#End Region

#Region "Constructors"
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

    End Class


    ''' <summary>
    ''' BranchData2 identifies a branch by optional Id and Nm strings plus a postal address that
    ''' reuses PostalAddress6 and is created on first read.
    ''' </summary>
    <System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BranchData2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class BranchData2

#Region "Fields"

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objId As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNm As String

        ''' <summary>
        ''' Serialized as a PstlAdr element whose content follows PostalAddress6 above, including
        ''' its rule that AdrTp is written only when specified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(PostalAddress6), ElementName:="PstlAdr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPstlAdr As PostalAddress6

#End Region

#Region "Properties"
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Id() As String
            Get
                Return Me.objId
            End Get
            Set(ByVal value As String)
                Me.objId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Nm() As String
            Get
                Return Me.objNm
            End Get
            Set(ByVal value As String)
                Me.objNm = value
            End Set
        End Property

        ''' <summary>
        ''' Reading PstlAdr to fill in an address creates the PostalAddress6 here, so an address
        ''' populated field by field through this property is kept and serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PstlAdr() As PostalAddress6
            Get
                If (Me.objPstlAdr Is Nothing) Then
                    Me.objPstlAdr = New PostalAddress6()
                End If
                Return Me.objPstlAdr
            End Get
            Set(ByVal value As PostalAddress6)
                Me.objPstlAdr = value
            End Set
        End Property
#End Region

#Region "Constructors"
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' Document is the only class in this set with XmlRoot, so it is the type to hand to an
    ''' XmlSerializer for whole camt.053.001.02 files; deserializing needs the root element named
    ''' Document in this namespace, otherwise the serializer rejects the input.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="Document", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.Xml.Serialization.XmlRootAttribute(ElementName:="Document", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", IsNullable:=False)> _
    Public Class Document

#Region "Fields"

        ''' <summary>
        ''' The single child of the root; a Document read from XML with no BkToCstmrStmt leaves this
        ''' field Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(BankToCustomerStatementV02), ElementName:="BkToCstmrStmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBkToCstmrStmt As BankToCustomerStatementV02

#End Region

#Region "Properties"
        ''' <summary>
        ''' Returns a new empty BankToCustomerStatementV02 on first read when none was set or read
        ''' from XML, so callers building a statement can fill it in straight away, but checking for
        ''' an absent statement must use the field.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property BkToCstmrStmt() As BankToCustomerStatementV02
            Get
                If (Me.objBkToCstmrStmt Is Nothing) Then
                    Me.objBkToCstmrStmt = New BankToCustomerStatementV02()
                End If
                Return Me.objBkToCstmrStmt
            End Get
            Set(ByVal value As BankToCustomerStatementV02)
                Me.objBkToCstmrStmt = value
            End Set
        End Property
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Leaves objBkToCstmrStmt Nothing; XmlSerializer also uses this parameterless constructor
        ''' when it creates the root object during deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' ProprietaryParty2 ties a free-text type string to a PartyIdentification32 party created on
    ''' first read; the type is written only when not Nothing, independently of the party.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryParty2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryParty2

#Region "Fields"

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As String

        <System.Xml.Serialization.XmlElementAttribute(GetType(PartyIdentification32), ElementName:="Pty", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPty As PartyIdentification32

#End Region

#Region "Properties"
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As String
            Get
                Return Me.objTp
            End Get
            Set(ByVal value As String)
                Me.objTp = value
            End Set
        End Property

        ''' <summary>
        ''' First read stores a new PartyIdentification32, so the Pty element is then written even
        ''' if the party is left empty.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
Public Property Pty() As PartyIdentification32
            Get
                If (Me.objPty Is Nothing) Then
                    Me.objPty = New PartyIdentification32()
                End If
                Return Me.objPty
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.objPty = value
            End Set
        End Property
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Both fields start as Nothing, so a fresh instance writes neither Tp nor Pty.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

    End Class


End Namespace
