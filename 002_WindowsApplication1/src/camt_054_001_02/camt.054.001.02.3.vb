' Maps a group of ISO 20022 camt.054.001.02 record types onto .NET classes that XmlSerializer can
' read and write, with every element qualified in that schema's namespace. In each class the
' public double-underscore fields carry the XML element mapping, and they are what the serializer
' reads on write and fills on read. The same-named properties are marked XmlIgnore and serve only
' as the coding surface over those fields. Value-type fields that may be absent are paired with a
' Specified flag that their setters raise, so such an element appears in output only once code has
' assigned it. Getters of nested-object properties create an empty instance on first read, and the
' date fields also offer UTC-converting views beside the plain ones.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace camt_054_001_02

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxCharges2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxCharges2

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Id As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rate", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Rate As Decimal

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __RateSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Amt As ActiveOrHistoricCurrencyAndAmount

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Id() As String
            Get
                ' Returns the stored string as is; while it is Nothing the Id element is simply
                ' left out on write, because the field mapping has IsNullable False and so emits
                ' no nil marker.
                Return Me.__Id
            End Get
            Set(ByVal value As String)
                ' No length or format check happens here, so whatever string is assigned is
                ' exactly what the serializer writes.
                Me.__Id = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Rate() As Decimal
            Get
                ' Reads zero until a rate is assigned or deserialized, so a zero here is
                ' ambiguous; __RateSpecified is the only way to tell an absent Rate from a real
                ' rate of zero.
                Return Me.__Rate
            End Get
            Set(ByVal value As Decimal)
                ' The field is stored first and the flag raised after, so both are set by the time
                ' the setter returns.
                Me.__Rate = value
                ' Raising the flag is what makes XmlSerializer emit Rate, since it consults the
                ' matching __RateSpecified member for a value-type field. For example, setting
                ' Rate to 0 through this property writes a Rate element holding 0, while never
                ' touching it writes no Rate at all; writing __Rate directly without the flag also
                ' leaves the element out.
                Me.__RateSpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' Lazy creation: the first read stores a fresh empty amount, so even a read made
                ' only to inspect Amt leaves __Amt non-null, and the serializer will then write an
                ' Amt element. Test the field itself when only checking presence.
                If (Me.__Amt Is Nothing) Then
                    Me.__Amt = New ActiveOrHistoricCurrencyAndAmount()
                End If
                ' Later reads return the same stored instance, so edits made through the returned
                ' object change this record directly.
                Return Me.__Amt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                ' Assigning Nothing drops the Amt element from output; the next getter call then
                ' creates a new empty amount in its place.
                Me.__Amt = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CurrencyAndAmountRange2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CurrencyAndAmountRange2

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ImpliedCurrencyAmountRangeChoice), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Amt As ImpliedCurrencyAmountRangeChoice

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdtDbtInd As CreditDebitCode

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdtDbtIndSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ccy", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Ccy As String

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Amt() As ImpliedCurrencyAmountRangeChoice
            Get
                ' Same lazy pattern as the other nested properties: the first read creates and
                ' keeps an empty range choice, which from then on is written as an Amt element.
                If (Me.__Amt Is Nothing) Then
                    Me.__Amt = New ImpliedCurrencyAmountRangeChoice()
                End If
                ' Returns the stored instance, so changes made through it are kept in this range.
                Return Me.__Amt
            End Get
            Set(ByVal value As ImpliedCurrencyAmountRangeChoice)
                ' Setting Nothing removes Amt from output until the getter is read again.
                Me.__Amt = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                ' Returns the enum's default member until a value is assigned; only
                ' __CdtDbtIndSpecified shows whether an indicator was really given or read.
                Return Me.__CdtDbtInd
            End Get
            Set(ByVal value As CreditDebitCode)
                ' The value is stored before the flag is raised, mirroring the other flagged
                ' setters in this file.
                Me.__CdtDbtInd = value
                ' An enum field can never be Nothing, so without this flag the serializer could
                ' not tell set from unset and would skip CdtDbtInd regardless of the field's
                ' value.
                Me.__CdtDbtIndSpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Ccy() As String
            Get
                ' Plain pass-through; a Nothing currency leaves Ccy out of the XML.
                Return Me.__Ccy
            End Get
            Set(ByVal value As String)
                ' The currency text is not checked against any code list here, so any string is
                ' accepted and written unchanged.
                Me.__Ccy = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="Party6Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class Party6Choice

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(OrganisationIdentification4), ElementName:="OrgId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __OrgId As OrganisationIdentification4

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PersonIdentification5), ElementName:="PrvtId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __PrvtId As PersonIdentification5

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property OrgId() As OrganisationIdentification4
            Get
                ' Creating the organisation branch on read means merely inspecting OrgId makes an
                ' OrgId element appear in output.
                If (Me.__OrgId Is Nothing) Then
                    Me.__OrgId = New OrganisationIdentification4()
                End If
                ' The same instance is returned on each later call, so edits through it stick.
                Return Me.__OrgId
            End Get
            Set(ByVal value As OrganisationIdentification4)
                ' Assigning Nothing is the way to remove this branch from the written choice.
                Me.__OrgId = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property PrvtId() As PersonIdentification5
            Get
                ' The private-person branch is created lazily in the same way. Nothing in this
                ' class keeps only one branch filled, and the serializer writes every non-null
                ' field, so code that reads or sets both OrgId and PrvtId ends up emitting both
                ' elements.
                If (Me.__PrvtId Is Nothing) Then
                    Me.__PrvtId = New PersonIdentification5()
                End If
                Return Me.__PrvtId
            End Get
            Set(ByVal value As PersonIdentification5)
                ' Assigning Nothing removes PrvtId from output, which is how one branch is cleared
                ' in favour of the other.
                Me.__PrvtId = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="RemittanceInformation5", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class RemittanceInformation5

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(System.String), ElementName:="Ustrd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __UstrdCollection As UstrdCollection

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(StructuredRemittanceInformation7), ElementName:="Strd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __StrdCollection As StructuredRemittanceInformation7Collection

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property UstrdCollection() As UstrdCollection
            Get
                ' The unstructured-text collection is created on first read so callers can add
                ' lines without a null check.
                If (Me.__UstrdCollection Is Nothing) Then
                    ' The field attribute gives String as the item type with no wrapper, so each
                    ' item becomes its own Ustrd element directly under this record; an empty
                    ' collection writes no Ustrd elements, so creating it here changes nothing in
                    ' output until an item is added.
                    Me.__UstrdCollection = New UstrdCollection
                End If
                ' Returns the stored collection, so items added through it are the ones
                ' serialized.
                Return Me.__UstrdCollection
            End Get
            Set(ByVal value As UstrdCollection)
                ' Assigning Nothing drops every Ustrd element; the next read replaces it with a
                ' new empty collection.
                Me.__UstrdCollection = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property StrdCollection() As StructuredRemittanceInformation7Collection
            Get
                ' Same lazy pattern for the structured entries, each item written as its own Strd
                ' element beside the Ustrd ones.
                If (Me.__StrdCollection Is Nothing) Then
                    Me.__StrdCollection = New StructuredRemittanceInformation7Collection()
                End If
                ' Because the collection is kept, items added through the returned object become
                ' Strd elements on the next write.
                Return Me.__StrdCollection
            End Get
            Set(ByVal value As StructuredRemittanceInformation7Collection)
                ' Setting Nothing removes all Strd entries from output until the getter creates a
                ' fresh collection.
                Me.__StrdCollection = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="FinancialInstitutionIdentification7", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class FinancialInstitutionIdentification7

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="BIC", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __BIC As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ClearingSystemMemberIdentification2), ElementName:="ClrSysMmbId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __ClrSysMmbId As ClearingSystemMemberIdentification2

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Nm As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PostalAddress6), ElementName:="PstlAdr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __PstlAdr As PostalAddress6

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(GenericFinancialIdentification1), ElementName:="Othr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Othr As GenericFinancialIdentification1

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property BIC() As String
            Get
                ' BIC passes through untouched; no length or character check is made before it is
                ' written.
                Return Me.__BIC
            End Get
            Set(ByVal value As String)
                ' Assigning Nothing leaves the BIC element out of the XML.
                Me.__BIC = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property ClrSysMmbId() As ClearingSystemMemberIdentification2
            Get
                ' Lazy creation: reading ClrSysMmbId, PstlAdr or Othr adds that element to output,
                ' so only read the properties whose data should actually be sent.
                If (Me.__ClrSysMmbId Is Nothing) Then
                    Me.__ClrSysMmbId = New ClearingSystemMemberIdentification2()
                End If
                ' Returns the stored instance so its members can be filled in place.
                Return Me.__ClrSysMmbId
            End Get
            Set(ByVal value As ClearingSystemMemberIdentification2)
                ' Setting Nothing removes ClrSysMmbId from output.
                Me.__ClrSysMmbId = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Nm() As String
            Get
                ' Plain pass-through of the institution name; Nothing omits Nm.
                Return Me.__Nm
            End Get
            Set(ByVal value As String)
                ' The name is stored as given; no trimming or length limit is applied.
                Me.__Nm = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property PstlAdr() As PostalAddress6
            Get
                ' The postal address is created empty on first read, and from then on a PstlAdr
                ' element is written even if none of its members are set.
                If (Me.__PstlAdr Is Nothing) Then
                    Me.__PstlAdr = New PostalAddress6()
                End If
                ' Same stored instance on every later read.
                Return Me.__PstlAdr
            End Get
            Set(ByVal value As PostalAddress6)
                ' Assigning Nothing drops PstlAdr until the next getter call.
                Me.__PstlAdr = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Othr() As GenericFinancialIdentification1
            Get
                ' Same lazy rule for the generic identification: reading Othr is enough to make it
                ' appear in output.
                If (Me.__Othr Is Nothing) Then
                    Me.__Othr = New GenericFinancialIdentification1()
                End If
                ' Returns the kept instance for in-place editing.
                Return Me.__Othr
            End Get
            Set(ByVal value As GenericFinancialIdentification1)
                ' Assigning Nothing removes Othr from the written record.
                Me.__Othr = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryBankTransactionCodeStructure1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryBankTransactionCodeStructure1

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Cd As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Issr As String

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Cd() As String
            Get
                ' Plain pass-through; a Nothing code leaves Cd out of the output.
                Return Me.__Cd
            End Get
            Set(ByVal value As String)
                ' Any string is accepted; no check against a code list is made here.
                Me.__Cd = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Issr() As String
            Get
                ' Returns the issuer text as stored; Nothing omits Issr.
                Return Me.__Issr
            End Get
            Set(ByVal value As String)
                ' Stored as given, with no validation.
                Me.__Issr = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryPrice2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryPrice2

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Tp As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Pric", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Pric As ActiveOrHistoricCurrencyAndAmount

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Tp() As String
            Get
                ' Returns the price type text; Nothing leaves Tp out.
                Return Me.__Tp
            End Get
            Set(ByVal value As String)
                ' The type text is stored unchanged.
                Me.__Tp = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Pric() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' The price amount is created empty on first read, so inspecting Pric makes a Pric
                ' element appear in output.
                If (Me.__Pric Is Nothing) Then
                    Me.__Pric = New ActiveOrHistoricCurrencyAndAmount()
                End If
                ' The same instance is returned each time, so its amount and currency can be set
                ' through it.
                Return Me.__Pric
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                ' Assigning Nothing removes Pric until the getter runs again.
                Me.__Pric = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReferredDocumentType1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReferredDocumentType1Choice

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Cd As DocumentType5Code

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Prtry As String

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Cd() As DocumentType5Code
            Get
                ' Returns the enum's default member until assigned; check __CdSpecified to know
                ' whether Cd was actually given.
                Return Me.__Cd
            End Get
            Set(ByVal value As DocumentType5Code)
                ' The code value is stored before the flag is raised.
                Me.__Cd = value
                ' Raising the flag is what lets the serializer write Cd. Cd and Prtry are
                ' independent fields here, so setting both writes both elements; clearing Cd means
                ' lowering __CdSpecified, since the enum field cannot be Nothing.
                Me.__CdSpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Prtry() As String
            Get
                ' Returns the proprietary text; Nothing leaves Prtry out.
                Return Me.__Prtry
            End Get
            Set(ByVal value As String)
                ' Stored as given; it does not touch Cd or its flag.
                Me.__Prtry = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashBalanceAvailabilityDate1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashBalanceAvailabilityDate1

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="NbOfDays", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __NbOfDays As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ActlDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __ActlDt As Date

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __ActlDtSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property NbOfDays() As String
            Get
                ' The day count is kept as text rather than a number, so no parsing or range check
                ' happens; Nothing leaves NbOfDays out.
                Return Me.__NbOfDays
            End Get
            Set(ByVal value As String)
                ' Whatever string is assigned is written unchanged.
                Me.__NbOfDays = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property ActlDt() As Date
            Get
                ' Returns the stored date, which starts as the construction-time clock reading
                ' rather than an empty value, so check __ActlDtSpecified before trusting it.
                Return Me.__ActlDt
            End Get
            Set(ByVal value As Date)
                ' The setter keeps the full date and time, but the field is mapped as xs:date, so
                ' only the date part is written to XML.
                Me.__ActlDt = value
                ' Raising the flag makes ActlDt appear in output; until then the seeded value is
                ' never written.
                Me.__ActlDtSpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property ActlDtUtc() As Date
            Get
                ' UTC view: ToUniversalTime treats an Unspecified or Local value as local time.
                ' Example: a stored 01:00 on a machine at UTC+2 reads back as 23:00 of the
                ' previous day, and since only the date part of ActlDt reaches XML, the two views
                ' can name different days.
                Return Me.__ActlDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' Stores the local equivalent of the given instant; ToLocalTime treats an
                ' Unspecified value as UTC and leaves a Local one unchanged. Example: a Utc 22:00
                ' on a UTC+2 machine is stored as 00:00 local of the next day.
                Me.__ActlDt = value.ToLocalTime
                ' The UTC setter raises the same flag as ActlDt, so either setter makes the
                ' element appear.
                Me.__ActlDtSpecified = True
            End Set
        End Property

        '''<remarks/>
        Public Sub New()
            ' The default date is the current local time, but __ActlDtSpecified stays False, so a
            ' freshly built object writes no ActlDt until a setter runs. On read, the serializer
            ' calls this constructor first and then overwrites the field and flag when the element
            ' is present.
            Me.__ActlDt = DateTime.Now
        End Sub
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashBalanceAvailability2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashBalanceAvailability2

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CashBalanceAvailabilityDate1), ElementName:="Dt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Dt As CashBalanceAvailabilityDate1

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Amt As ActiveOrHistoricCurrencyAndAmount

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdtDbtInd As CreditDebitCode

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdtDbtIndSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Dt() As CashBalanceAvailabilityDate1
            Get
                ' The date holder is created on first read; its constructor seeds ActlDt but
                ' leaves it unflagged, so a holder nobody fills is written as an empty Dt element.
                If (Me.__Dt Is Nothing) Then
                    Me.__Dt = New CashBalanceAvailabilityDate1()
                End If
                ' The same instance is returned on later reads, so setting NbOfDays or ActlDt
                ' through it changes this record.
                Return Me.__Dt
            End Get
            Set(ByVal value As CashBalanceAvailabilityDate1)
                ' Assigning Nothing removes Dt from output.
                Me.__Dt = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' Lazy creation as elsewhere: the first read of Amt stores an empty amount that
                ' will then be serialized.
                If (Me.__Amt Is Nothing) Then
                    Me.__Amt = New ActiveOrHistoricCurrencyAndAmount()
                End If
                ' Returns the kept instance for in-place editing.
                Return Me.__Amt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                ' Setting Nothing drops Amt until the next getter call.
                Me.__Amt = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                ' Returns the enum default until set; __CdtDbtIndSpecified tells a real indicator
                ' from an untouched one.
                Return Me.__CdtDbtInd
            End Get
            Set(ByVal value As CreditDebitCode)
                ' The indicator is stored before the flag is raised.
                Me.__CdtDbtInd = value
                ' Without this flag the serializer would skip CdtDbtInd, because the enum field is
                ' never Nothing.
                Me.__CdtDbtIndSpecified = True
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DatePeriodDetails", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class DatePeriodDetails

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="FrDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __FrDt As Date

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __FrDtSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ToDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __ToDt As Date

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __ToDtSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property FrDt() As Date
            Get
                ' Returns the seeded current time until assigned; only __FrDtSpecified shows
                ' whether the start date is real.
                Return Me.__FrDt
            End Get
            Set(ByVal value As Date)
                ' Only the date part of this value reaches the XML, because the field is mapped as
                ' xs:date.
                Me.__FrDt = value
                ' Raising the flag is what makes FrDt appear in output.
                Me.__FrDtSpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property FrDtUtc() As Date
            Get
                ' UTC view of the start date using the same rules as ActlDtUtc; a time just after
                ' local midnight can fall on the previous UTC day.
                Return Me.__FrDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' Converts to local time before storing, so a Utc value late in the evening can
                ' land on the next local date and be written as that date.
                Me.__FrDt = value.ToLocalTime
                ' Either setter raises the same flag, so the element appears whichever view was
                ' used.
                Me.__FrDtSpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property ToDt() As Date
            Get
                ' Returns the seeded current time until assigned; check __ToDtSpecified before
                ' relying on it.
                Return Me.__ToDt
            End Get
            Set(ByVal value As Date)
                ' Neither date setter compares ToDt with FrDt, so an end before the start is
                ' accepted and written as given.
                Me.__ToDt = value
                ' Raising the flag is what makes ToDt appear in output.
                Me.__ToDtSpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property ToDtUtc() As Date
            Get
                ' UTC view of the end date, converted the same way as FrDtUtc.
                Return Me.__ToDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' Stored as local time, with the same possible day shift as FrDtUtc.
                Me.__ToDt = value.ToLocalTime
                ' Raises the same flag as ToDt.
                Me.__ToDtSpecified = True
            End Set
        End Property

        '''<remarks/>
        Public Sub New()
            ' The base constructor runs before either date is seeded.
            MyBase.New()
            ' Seeds the start with the current local time but leaves __FrDtSpecified False, so
            ' nothing is written until a setter runs.
            Me.__FrDt = DateTime.Now
            ' A second separate clock read, so ToDt can be slightly later than FrDt; its flag also
            ' stays False, keeping a fresh period free of dates in output.
            Me.__ToDt = DateTime.Now
        End Sub
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryDate2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryDate2

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Tp As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DateAndDateTimeChoice), ElementName:="Dt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Dt As DateAndDateTimeChoice

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Tp() As String
            Get
                ' Returns the date type text; Nothing leaves Tp out.
                Return Me.__Tp
            End Get
            Set(ByVal value As String)
                ' Stored as given, with no validation.
                Me.__Tp = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Dt() As DateAndDateTimeChoice
            Get
                ' The date choice is created empty on first read, so inspecting Dt makes a Dt
                ' element appear in output.
                If (Me.__Dt Is Nothing) Then
                    Me.__Dt = New DateAndDateTimeChoice()
                End If
                ' Returns the kept instance so the date or date-time can be set through it.
                Return Me.__Dt
            End Get
            Set(ByVal value As DateAndDateTimeChoice)
                ' Assigning Nothing removes Dt until the getter runs again.
                Me.__Dt = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReportingSource1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReportingSource1Choice

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Cd As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Prtry As String

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Cd() As String
            Get
                ' Cd is a plain string here, unlike the enum Cd of ReferredDocumentType1Choice, so
                ' any code text is accepted and written as is, and Nothing omits it.
                Return Me.__Cd
            End Get
            Set(ByVal value As String)
                ' Setting Cd does not touch Prtry; both can be filled and both would be written.
                Me.__Cd = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Prtry() As String
            Get
                ' Returns the proprietary text; Nothing leaves Prtry out.
                Return Me.__Prtry
            End Get
            Set(ByVal value As String)
                ' Stored unchanged.
                Me.__Prtry = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DocumentAdjustment1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class DocumentAdjustment1

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Amt As ActiveOrHistoricCurrencyAndAmount

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdtDbtInd As CreditDebitCode

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdtDbtIndSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rsn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Rsn As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AddtlInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AddtlInf As String

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                ' The first read stores an empty amount, so inspecting Amt makes it appear in
                ' serialized output.
                If (Me.__Amt Is Nothing) Then
                    Me.__Amt = New ActiveOrHistoricCurrencyAndAmount()
                End If
                ' Returns the stored amount for in-place editing.
                Return Me.__Amt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                ' Assigning Nothing removes Amt until the next read recreates it.
                Me.__Amt = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                ' Returns the enum default until set; __CdtDbtIndSpecified says whether the
                ' adjustment direction was really given.
                Return Me.__CdtDbtInd
            End Get
            Set(ByVal value As CreditDebitCode)
                ' The direction is stored before the flag is raised.
                Me.__CdtDbtInd = value
                ' The flag is what lets the serializer write CdtDbtInd for this adjustment.
                Me.__CdtDbtIndSpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Rsn() As String
            Get
                ' Returns the reason text; Nothing leaves Rsn out.
                Return Me.__Rsn
            End Get
            Set(ByVal value As String)
                ' Stored as given, with no length or code check.
                Me.__Rsn = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property AddtlInf() As String
            Get
                ' Returns the extra text; Nothing leaves AddtlInf out.
                Return Me.__AddtlInf
            End Get
            Set(ByVal value As String)
                ' Stored unchanged and written as is.
                Me.__AddtlInf = value
            End Set
        End Property
    End Class

End Namespace
