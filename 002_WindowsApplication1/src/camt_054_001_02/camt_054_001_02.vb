' Defines XML-serializable classes for a set of ISO 20022 camt.054.001.02 schema types, such as
' remittance amounts, postal addresses, birth details, return reasons and branch data. Each class
' keeps its data in public double-underscore fields, and XmlSerializer reads and writes those
' fields under the schema's element names and namespace. Same-named public properties marked
' XmlIgnore give code access to those fields without being serialized a second time. Getters for
' object and collection members create an empty instance on first read and keep it, so just
' reading such a property makes its element appear in later output. Enum and date members are
' paired with a Specified flag that the property setter raises, and the serializer writes the
' value only while that flag is True.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

Namespace camt_054_001_02

    ''' <summary>
    ''' Maps the RemittanceAmount1 schema type. Every member is an optional amount or list of
    ''' adjustments. Because IsNullable is False, a member whose field is Nothing is left out of the
    ''' XML instead of being written with xsi:nil.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="RemittanceAmount1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class RemittanceAmount1

        ''' <summary>
        ''' XmlSerializer reads and writes this public field, not the DuePyblAmt property further
        ''' down. EditorBrowsable Advanced hides the field from default IntelliSense lists, which
        ''' steers callers toward the property. Code that writes the field directly skips the
        ''' property's lazy creation but is otherwise equivalent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="DuePyblAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __DuePyblAmt As ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' The amount fields all use the same ActiveOrHistoricCurrencyAndAmount type. In the XML
        ''' only the element name tells them apart, so renaming ElementName changes which schema
        ''' element a value lands in.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="DscntApldAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __DscntApldAmt As ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="CdtNoteAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdtNoteAmt As ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="TaxAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TaxAmt As ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' The field is a collection and Type names the item type, so each item is written as its
        ''' own AdjstmntAmtAndRsn element directly under RemittanceAmount1, with no wrapping
        ''' element. Both a Nothing collection and an empty collection write no AdjstmntAmtAndRsn
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DocumentAdjustment1), ElementName:="AdjstmntAmtAndRsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AdjstmntAmtAndRsnCollection As DocumentAdjustment1Collection

        ''' <summary>
        ''' Without explicit Order settings the serializer follows member order, so RmtdAmt comes
        ''' out after the adjustment entries. Moving this field would move the element in the
        ''' output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="RmtdAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __RmtdAmt As ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' XmlIgnore keeps the serializer from mapping this property as a second member to the same
        ''' DuePyblAmt element. Only the backing field is serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DuePyblAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' This is lazy creation. The first read replaces Nothing with an empty amount and
                ' stores it. After any read the field is non-Nothing, so a DuePyblAmt element will
                ' be written even if no value was ever assigned.
                If (Me.__DuePyblAmt Is Nothing) Then
                    Me.__DuePyblAmt = New ActiveOrHistoricCurrencyAndAmount()
                End If

                Return Me.__DuePyblAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                ' Assigning Nothing is accepted and drops the element from the output. A later
                ' read of the getter recreates an empty amount and brings the element back.
                Me.__DuePyblAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DscntApldAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' The same read-creates-and-stores pattern holds for every object member of this
                ' class. To test whether a value is present without adding an element, check the
                ' double-underscore field instead of the property.
                If (Me.__DscntApldAmt Is Nothing) Then
                    Me.__DscntApldAmt = New ActiveOrHistoricCurrencyAndAmount()
                End If

                Return Me.__DscntApldAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.__DscntApldAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtNoteAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                If (Me.__CdtNoteAmt Is Nothing) Then
                    Me.__CdtNoteAmt = New ActiveOrHistoricCurrencyAndAmount()
                End If

                Return Me.__CdtNoteAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.__CdtNoteAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TaxAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                If (Me.__TaxAmt Is Nothing) Then
                    Me.__TaxAmt = New ActiveOrHistoricCurrencyAndAmount()
                End If

                Return Me.__TaxAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.__TaxAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AdjstmntAmtAndRsnCollection() As DocumentAdjustment1Collection
            Get
                ' The lazy getter lets callers Add adjustments straight away without assigning a
                ' collection first. A collection created here and left empty still adds nothing to
                ' the XML.
                If (Me.__AdjstmntAmtAndRsnCollection Is Nothing) Then
                    Me.__AdjstmntAmtAndRsnCollection = New DocumentAdjustment1Collection()
                End If

                Return Me.__AdjstmntAmtAndRsnCollection
            End Get
            Set(ByVal value As DocumentAdjustment1Collection)
                ' Assigning a new collection replaces the stored instance. Items added through an
                ' old reference the caller still holds are no longer serialized.
                Me.__AdjstmntAmtAndRsnCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RmtdAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                If (Me.__RmtdAmt Is Nothing) Then
                    Me.__RmtdAmt = New ActiveOrHistoricCurrencyAndAmount()
                End If

                Return Me.__RmtdAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.__RmtdAmt = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps PostalAddress6. String members stay Nothing until they are set, and are written once
    ''' they are non-Nothing. The address type is an enum and can never be Nothing, so it relies on
    ''' a separate Specified flag to decide whether it is written.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="PostalAddress6", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class PostalAddress6

        ''' <summary>
        ''' This is a value type, so it always holds some value, the enum's default if never set.
        ''' Whether AdrTp appears in the XML depends entirely on __AdrTpSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AdrTp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AdrTp As AddressType2Code

        ''' <summary>
        ''' XmlSerializer pairs this flag with __AdrTp because its name is that field's name plus
        ''' Specified. When the flag is False, AdrTp is omitted on write. On read, the serializer
        ''' sets it True if an AdrTp element was present. XmlIgnore keeps the flag itself out of the
        ''' XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AdrTpSpecified As Boolean

        ''' <summary>
        ''' For string members, Nothing means the element is omitted. An empty string is not
        ''' Nothing, so it still writes an empty Dept element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Dept", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Dept As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="SubDept", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __SubDept As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="StrtNm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __StrtNm As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="BldgNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __BldgNb As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="PstCd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __PstCd As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="TwnNm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TwnNm As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CtrySubDvsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CtrySubDvsn As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ctry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Ctry As String

        ''' <summary>
        ''' This collection holds plain strings. Each entry becomes a separate AdrLine element,
        ''' written in the collection's order, directly inside PostalAddress6.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(String), ElementName:="AdrLine", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AdrLineCollection As AdrLineCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AdrTp() As AddressType2Code
            Get
                ' Returns the stored enum even when __AdrTpSpecified is False. A caller therefore
                ' cannot tell a real value from the default through this getter alone and must
                ' check the flag.
                Return Me.__AdrTp
            End Get
            Set(ByVal value As AddressType2Code)
                Me.__AdrTp = value
                ' Setting through the property marks the value as present, so it will be
                ' serialized. Writing __AdrTp directly leaves the flag as it was, and the value is
                ' then not written unless the flag is already True. Nothing in the property clears
                ' the flag again.
                Me.__AdrTpSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Dept() As String
            Get
                ' String getters have no lazy creation. They return Nothing for unset members, and
                ' reading them never changes what gets serialized.
                Return Me.__Dept
            End Get
            Set(ByVal value As String)
                Me.__Dept = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SubDept() As String
            Get
                Return Me.__SubDept
            End Get
            Set(ByVal value As String)
                Me.__SubDept = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property StrtNm() As String
            Get
                Return Me.__StrtNm
            End Get
            Set(ByVal value As String)
                Me.__StrtNm = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BldgNb() As String
            Get
                Return Me.__BldgNb
            End Get
            Set(ByVal value As String)
                Me.__BldgNb = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PstCd() As String
            Get
                Return Me.__PstCd
            End Get
            Set(ByVal value As String)
                Me.__PstCd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TwnNm() As String
            Get
                Return Me.__TwnNm
            End Get
            Set(ByVal value As String)
                Me.__TwnNm = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CtrySubDvsn() As String
            Get
                Return Me.__CtrySubDvsn
            End Get
            Set(ByVal value As String)
                Me.__CtrySubDvsn = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Ctry() As String
            Get
                Return Me.__Ctry
            End Get
            Set(ByVal value As String)
                Me.__Ctry = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AdrLineCollection() As AdrLineCollection
            Get
                ' The address-line collection follows the same lazy pattern as the object members.
                ' The first read stores an empty collection ready for Add calls, and an empty
                ' collection writes no AdrLine elements.
                If (Me.__AdrLineCollection Is Nothing) Then
                    Me.__AdrLineCollection = New AdrLineCollection()
                End If

                Return Me.__AdrLineCollection
            End Get
            Set(ByVal value As AdrLineCollection)
                Me.__AdrLineCollection = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps StructuredRemittanceInformation7 by composing other camt types, including
    ''' RemittanceAmount1 for the referred document amount. Nested objects are serialized
    ''' recursively as child elements in member order.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="StructuredRemittanceInformation7", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class StructuredRemittanceInformation7

        ''' <summary>
        ''' Each ReferredDocumentInformation3 in this collection is written as its own RfrdDocInf
        ''' element, with no wrapper, in collection order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ReferredDocumentInformation3), ElementName:="RfrdDocInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __RfrdDocInfCollection As ReferredDocumentInformation3Collection

        ''' <summary>
        ''' This member reuses RemittanceAmount1 from above under the element name RfrdDocAmt. Its
        ''' contents follow that class's rules, including its own lazily created children.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RemittanceAmount1), ElementName:="RfrdDocAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __RfrdDocAmt As RemittanceAmount1

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CreditorReferenceInformation2), ElementName:="CdtrRefInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdtrRefInf As CreditorReferenceInformation2

        ''' <summary>
        ''' Invcr and Invcee share the PartyIdentification32 type. Only their element names
        ''' distinguish them in the XML, so swapping the two fields' attributes would swap the
        ''' parties.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PartyIdentification32), ElementName:="Invcr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Invcr As PartyIdentification32

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PartyIdentification32), ElementName:="Invcee", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Invcee As PartyIdentification32

        ''' <summary>
        ''' Each string in this collection becomes a separate AddtlRmtInf element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(String), ElementName:="AddtlRmtInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AddtlRmtInfCollection As AddtlRmtInfCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RfrdDocInfCollection() As ReferredDocumentInformation3Collection
            Get
                If (Me.__RfrdDocInfCollection Is Nothing) Then
                    Me.__RfrdDocInfCollection = New ReferredDocumentInformation3Collection()
                End If

                Return Me.__RfrdDocInfCollection
            End Get
            Set(ByVal value As ReferredDocumentInformation3Collection)
                Me.__RfrdDocInfCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RfrdDocAmt() As RemittanceAmount1
            Get
                ' A chained read such as RfrdDocAmt.DuePyblAmt creates both the RemittanceAmount1
                ' and its amount. One expression can therefore add two nested, otherwise empty
                ' elements to the output.
                If (Me.__RfrdDocAmt Is Nothing) Then
                    Me.__RfrdDocAmt = New RemittanceAmount1()
                End If

                Return Me.__RfrdDocAmt
            End Get
            Set(ByVal value As RemittanceAmount1)
                Me.__RfrdDocAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtrRefInf() As CreditorReferenceInformation2
            Get
                If (Me.__CdtrRefInf Is Nothing) Then
                    Me.__CdtrRefInf = New CreditorReferenceInformation2()
                End If

                Return Me.__CdtrRefInf
            End Get
            Set(ByVal value As CreditorReferenceInformation2)
                Me.__CdtrRefInf = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Invcr() As PartyIdentification32
            Get
                ' Reading Invcr only to inspect it stores a new empty PartyIdentification32, which
                ' then serializes as an Invcr element. Test __Invcr Is Nothing when presence
                ' matters.
                If (Me.__Invcr Is Nothing) Then
                    Me.__Invcr = New PartyIdentification32()
                End If

                Return Me.__Invcr
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.__Invcr = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Invcee() As PartyIdentification32
            Get
                If (Me.__Invcee Is Nothing) Then
                    Me.__Invcee = New PartyIdentification32()
                End If

                Return Me.__Invcee
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.__Invcee = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AddtlRmtInfCollection() As AddtlRmtInfCollection
            Get
                If (Me.__AddtlRmtInfCollection Is Nothing) Then
                    Me.__AddtlRmtInfCollection = New AddtlRmtInfCollection()
                End If

                Return Me.__AddtlRmtInfCollection
            End Get
            Set(ByVal value As AddtlRmtInfCollection)
                Me.__AddtlRmtInfCollection = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps ProprietaryReference1: a type string paired with a reference string. Both are optional
    ''' plain strings with no lazy creation, so an unset member is simply absent from the XML.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryReference1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryReference1

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Tp As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ref", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Ref As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As String
            Get
                Return Me.__Tp
            End Get
            Set(ByVal value As String)
                Me.__Tp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Ref() As String
            Get
                Return Me.__Ref
            End Get
            Set(ByVal value As String)
                Me.__Ref = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps DateAndPlaceOfBirth. It is the only class in this namespace with a constructor, which
    ''' gives the date field a starting value while leaving that date unspecified.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="DateAndPlaceOfBirth", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class DateAndPlaceOfBirth

        ''' <summary>
        ''' DataType date makes the serializer write only the calendar date, in yyyy-MM-dd form.
        ''' Time of day and time zone are dropped from the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="BirthDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __BirthDt As Date

        ''' <summary>
        ''' This flag is paired with __BirthDt by name. While it is False, no BirthDt element is
        ''' written whatever the field holds. On read, the serializer sets it True when a BirthDt
        ''' element is found.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __BirthDtSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="PrvcOfBirth", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __PrvcOfBirth As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CityOfBirth", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CityOfBirth As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CtryOfBirth", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CtryOfBirth As String

        Public Sub New()
            MyBase.New()

            ' Starts the field at the current local time so it holds a real date, but leaves
            ' __BirthDtSpecified False. A new instance therefore writes no BirthDt until a setter
            ' runs. XmlSerializer also calls this constructor when reading, so if a document has
            ' no BirthDt, the getter returns the time the object was built.
            Me.__BirthDt = Date.Now
        End Sub

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BirthDt() As Date
            Get
                ' Returns the stored value whether or not it is specified. Compare it with
                ' __BirthDtSpecified before trusting it.
                Return Me.__BirthDt
            End Get
            Set(ByVal value As Date)
                Me.__BirthDt = value
                ' Both setters raise the flag, so any assigned date is serialized. Assigning
                ' __BirthDt directly does not raise the flag.
                Me.__BirthDtSpecified = true
            End Set
        End Property

        ''' <summary>
        ''' A UTC view of the same field with no storage of its own. It is XmlIgnore, so only
        ''' __BirthDt ever reaches the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BirthDtUtc() As Date
            Get
                ' ToUniversalTime treats a Local or Unspecified Kind value as local time. For
                ' example, on a machine at UTC+2, a stored 12:00 reads back as 10:00.
                Return Me.__BirthDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' Converts the other way before storing: 10:00 UTC becomes 12:00 on that UTC+2
                ' machine. Only the date part is serialized, so the conversion can change the
                ' written date: 23:00 UTC on the 1st is stored as 01:00 on the 2nd, and the 2nd is
                ' what gets written.
                Me.__BirthDt = value.ToLocalTime
                Me.__BirthDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PrvcOfBirth() As String
            Get
                Return Me.__PrvcOfBirth
            End Get
            Set(ByVal value As String)
                Me.__PrvcOfBirth = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CityOfBirth() As String
            Get
                Return Me.__CityOfBirth
            End Get
            Set(ByVal value As String)
                Me.__CityOfBirth = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CtryOfBirth() As String
            Get
                Return Me.__CtryOfBirth
            End Get
            Set(ByVal value As String)
                Me.__CtryOfBirth = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a return reason as either a code, Cd, or proprietary text, Prtry. The class does not
    ''' keep the two exclusive: whichever members are non-Nothing are written, Cd before Prtry.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReturnReason5Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReturnReason5Choice

        ''' <summary>
        ''' A plain string with no checking. Any text is accepted here and written unchanged into
        ''' the Cd element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Cd As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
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
    End Class

    ''' <summary>
    ''' Maps GenericPersonIdentification1: an identifier string, an optional scheme name object and
    ''' an optional issuer string, serialized in that order.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericPersonIdentification1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class GenericPersonIdentification1

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Id As String

        ''' <summary>
        ''' A nested choice object, serialized as a SchmeNm child element when the field is
        ''' non-Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PersonIdentificationSchemeName1Choice), ElementName:="SchmeNm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __SchmeNm As PersonIdentificationSchemeName1Choice

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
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
        Public Property SchmeNm() As PersonIdentificationSchemeName1Choice
            Get
                ' Reading SchmeNm stores an empty PersonIdentificationSchemeName1Choice. From then
                ' on a SchmeNm element is emitted even if none of its members is set.
                If (Me.__SchmeNm Is Nothing) Then
                    Me.__SchmeNm = New PersonIdentificationSchemeName1Choice()
                End If

                Return Me.__SchmeNm
            End Get
            Set(ByVal value As PersonIdentificationSchemeName1Choice)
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
    End Class

    ''' <summary>
    ''' Maps AmountAndCurrencyExchangeDetails4: a type string, an amount and currency-exchange
    ''' details. The two object members use the same lazy getters as the other classes.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="AmountAndCurrencyExchangeDetails4", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountAndCurrencyExchangeDetails4

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Tp As String

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Amt As ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' An optional nested CurrencyExchange5. It is omitted while Nothing and written as a
        ''' CcyXchg child element once set or read through the property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CurrencyExchange5), ElementName:="CcyXchg", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CcyXchg As CurrencyExchange5

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As String
            Get
                Return Me.__Tp
            End Get
            Set(ByVal value As String)
                Me.__Tp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' The first read of Amt stores an empty ActiveOrHistoricCurrencyAndAmount. Later
                ' reads return that same instance, so changes made through it stick.
                If (Me.__Amt Is Nothing) Then
                    Me.__Amt = New ActiveOrHistoricCurrencyAndAmount()
                End If

                Return Me.__Amt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.__Amt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CcyXchg() As CurrencyExchange5
            Get
                ' Reading CcyXchg just to test it creates an empty CurrencyExchange5 that will be
                ' serialized. Use __CcyXchg Is Nothing to check whether exchange details were
                ' supplied.
                If (Me.__CcyXchg Is Nothing) Then
                    Me.__CcyXchg = New CurrencyExchange5()
                End If

                Return Me.__CcyXchg
            End Get
            Set(ByVal value As CurrencyExchange5)
                Me.__CcyXchg = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps BranchData2: an identifier, a name and a postal address. The address reuses
    ''' PostalAddress6, so its AdrTp Specified rule and address-line collection apply here as well.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="BranchData2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class BranchData2

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Id As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Nm As String

        ''' <summary>
        ''' Serialized under the element name PstlAdr. A Nothing field leaves the address out
        ''' entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PostalAddress6), ElementName:="PstlAdr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __PstlAdr As PostalAddress6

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
                ' A fresh PostalAddress6 has AdrTp unspecified and every string Nothing. Reading
                ' PstlAdr on an unset branch therefore adds an empty PstlAdr element to the
                ' output.
                If (Me.__PstlAdr Is Nothing) Then
                    Me.__PstlAdr = New PostalAddress6()
                End If

                Return Me.__PstlAdr
            End Get
            Set(ByVal value As PostalAddress6)
                Me.__PstlAdr = value
            End Set
        End Property
    End Class
End Namespace
