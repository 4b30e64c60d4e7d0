' Defines serializable classes for the camt.053.001.02 XML namespace that XmlSerializer maps
' element by element onto the document. Each class keeps its data in public obj-prefixed fields
' carrying the XmlElement attributes, while same-named properties marked XmlIgnore wrap those
' fields for callers. Getters of class-typed properties create an empty child on first read, so a
' caller can fill a deep path in one expression such as account.Svcr.FinInstnId without
' constructing each level. Setters of Date and Decimal properties also raise a matching Specified
' flag, which decides whether XmlSerializer writes that optional element at all.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports System.Xml.Schema

Namespace camt_053_001_02
    ''' <summary>
    ''' Maps to the schema type named in XmlType; the Serializable attribute also allows runtime
    ''' serialization, and EditorBrowsable Advanced hides the class from default IntelliSense lists.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="AlternateSecurityIdentification2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Class AlternateSecurityIdentification2

        ''' <summary>
        ''' The field is what XmlSerializer reads and writes; with IsNullable False a Nothing value
        ''' omits the Tp element rather than writing xsi:nil, and Qualified places the element in
        ''' the camt namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objTp As String

        ''' <summary>
        ''' Same mapping as objTp: an Id element that is left out when the field is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objId As String

        ''' <summary>
        ''' XmlIgnore keeps the serializer from writing this wrapper as a second Tp element next to
        ''' the field; reads and writes go straight through to objTp.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Tp() As String
            Get
                Return objTp
            End Get
            Set(ByVal Value As String)
                objTp = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Id() As String
            Get
                Return objId
            End Get
            Set(ByVal Value As String)
                objId = Value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to build instances while reading,
        ''' which is why every class here declares one.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

    End Class

    ''' <summary>
    ''' Holds both an IBAN string and an Othr child, and nothing here stops both from being set;
    ''' each non-Nothing field is written as its own element.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="AccountIdentification4Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Class AccountIdentification4Choice

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="IBAN", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objIBAN As String

        ''' <summary>
        ''' Type points the serializer at GenericAccountIdentification1 when it reads or writes the
        ''' Othr element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(GenericAccountIdentification1), ElementName:="Othr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objOthr As GenericAccountIdentification1

        ''' <summary>
        ''' Plain pass-through to objIBAN; setting Nothing removes the IBAN element from the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property IBAN() As String
            Get
                Return objIBAN
            End Get
            Set(ByVal Value As String)
                objIBAN = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading Othr is not free of side effects: it leaves a new empty child in objOthr, which
        ''' XmlSerializer then writes as an Othr element even if the caller never fills it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Othr() As GenericAccountIdentification1
            Get
                ' Lazy creation lets callers write choice.Othr.X directly; to keep Othr out of the
                ' XML, check or assign objOthr rather than the property.
                If objOthr Is Nothing Then
                    objOthr = New GenericAccountIdentification1
                End If
                Return objOthr
            End Get
            Set(ByVal Value As GenericAccountIdentification1)
                objOthr = Value
            End Set
        End Property

        ''' <summary>
        ''' Leaves both fields Nothing, so a new instance serializes as an element with no children
        ''' until a member is set.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

    End Class

    ''' <summary>
    ''' Pairs an Id string with an Issr string; each is written only when non-Nothing.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="GenericIdentification3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Class GenericIdentification3

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objId As String

        ''' <summary>
        ''' Issr follows the same rule as Id: a Nothing value drops the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objIssr As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Id() As String
            Get
                Return objId
            End Get
            Set(ByVal Value As String)
                objId = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Issr() As String
            Get
                Return objIssr
            End Get
            Set(ByVal Value As String)
                objIssr = Value
            End Set
        End Property

        Public Sub New()
            MyBase.New()

        End Sub

    End Class

    ''' <summary>
    ''' Two optional string elements, Cd and Issr, with no lazy children and no Specified flags.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="ProprietaryBankTransactionCodeStructure1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Class ProprietaryBankTransactionCodeStructure1

        ''' <summary>
        ''' Cd is emitted only while the field is non-Nothing; an empty string still writes an empty
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objCd As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objIssr As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Cd() As String
            Get
                Return objCd
            End Get
            Set(ByVal Value As String)
                objCd = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Issr() As String
            Get
                Return objIssr
            End Get
            Set(ByVal Value As String)
                objIssr = Value
            End Set
        End Property

        Public Sub New()
            MyBase.New()

        End Sub

    End Class

    ''' <summary>
    ''' Carries a date-only value and a full date-time value, each guarded by its own Specified
    ''' flag; the property pairs Dt/DtUtc and DtTm/DtTmUtc share one backing field each.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="DateAndDateTimeChoice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Class DateAndDateTimeChoice

        ''' <summary>
        ''' DataType date makes XmlSerializer write only the calendar date, so any time part held in
        ''' objDt is dropped in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Dt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objDt As Date

        ''' <summary>
        ''' Follows the XmlSerializer naming rule of field name plus Specified: while False, objDt
        ''' is not written and stays False after reading if the input had no Dt element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objDtSpecified As Boolean

        ''' <summary>
        ''' DataType dateTime writes the full timestamp, including the offset that follows from the
        ''' value's Kind.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="DtTm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objDtTm As Date

        ''' <summary>
        ''' Controls objDtTm output exactly as objDtSpecified does for objDt; the constructor never
        ''' sets either flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objDtTmSpecified As Boolean

        ''' <summary>
        ''' Raw access to objDt with no time-zone conversion.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Dt() As Date
            Get
                Return objDt
            End Get
            Set(ByVal Value As Date)
                objDt = Value
                ' Raising the flag is what makes an assigned date appear in the XML; assigning
                ' objDt directly skips this and the value stays unwritten.
                objDtSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' A view of the same objDt field converted to and from UTC, so setting DtUtc overwrites
        ''' whatever Dt held.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property DtUtc() As Date
            Get
                ' ToUniversalTime treats a Local or Unspecified value as local time; in a UTC+2
                ' zone a stored 12:00 reads back as 10:00.
                Return objDt.ToUniversalTime()
            End Get
            Set(ByVal Value As Date)
                ' The value is stored as local time, so setting 10:00 UTC in a UTC+2 zone stores
                ' 12:00; because Dt is written as date only, a conversion that crosses midnight
                ' changes the serialized day.
                objDt = Value.ToLocalTime()
                objDtSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Raw access to objDtTm, raising objDtTmSpecified on every set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property DtTm() As Date
            Get
                Return objDtTm
            End Get
            Set(ByVal Value As Date)
                objDtTm = Value
                objDtTmSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Converts between local storage and UTC for callers, sharing objDtTm with DtTm.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property DtTmUtc() As Date
            Get
                Return objDtTm.ToUniversalTime()
            End Get
            Set(ByVal Value As Date)
                ' Setting either DtTm or DtTmUtc raises the same flag; the Dt flag is left as it
                ' was, so both elements serialize if both were set.
                objDtTm = Value.ToLocalTime()
                objDtTmSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Both fields start at the current local time, but with both Specified flags False neither
        ''' is written until a property setter runs.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            objDt = Date.Now
            objDtTm = Date.Now

        End Sub

    End Class

    ''' <summary>
    ''' Holds a CdOrPrtry child object and an Issr string.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="ReferredDocumentType2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Class ReferredDocumentType2

        ''' <summary>
        ''' Type binds the CdOrPrtry element to ReferredDocumentType1Choice during reading and
        ''' writing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ReferredDocumentType1Choice), ElementName:="CdOrPrtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objCdOrPrtry As ReferredDocumentType1Choice

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objIssr As String

        ''' <summary>
        ''' First read creates an empty ReferredDocumentType1Choice that stays in the field and is
        ''' serialized from then on.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property CdOrPrtry() As ReferredDocumentType1Choice
            Get
                ' The null check runs on every get, so only the first read allocates; later reads
                ' return the same instance.
                If objCdOrPrtry Is Nothing Then
                    objCdOrPrtry = New ReferredDocumentType1Choice
                End If
                Return objCdOrPrtry
            End Get
            Set(ByVal Value As ReferredDocumentType1Choice)
                objCdOrPrtry = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Issr() As String
            Get
                Return objIssr
            End Get
            Set(ByVal Value As String)
                objIssr = Value
            End Set
        End Property

        Public Sub New()
            MyBase.New()

        End Sub

    End Class

    ''' <summary>
    ''' Combines a ClrSysId child object with an MmbId string.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="ClearingSystemMemberIdentification2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Class ClearingSystemMemberIdentification2

        ''' <summary>
        ''' Type binds the ClrSysId element to ClearingSystemIdentification2Choice.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ClearingSystemIdentification2Choice), ElementName:="ClrSysId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objClrSysId As ClearingSystemIdentification2Choice

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="MmbId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objMmbId As String

        ''' <summary>
        ''' Same lazy pattern as the other object properties: reading fills objClrSysId with a new
        ''' empty instance when it is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property ClrSysId() As ClearingSystemIdentification2Choice
            Get
                If objClrSysId Is Nothing Then
                    objClrSysId = New ClearingSystemIdentification2Choice
                End If
                Return objClrSysId
            End Get
            Set(ByVal Value As ClearingSystemIdentification2Choice)
                objClrSysId = Value
            End Set
        End Property

        ''' <summary>
        ''' Plain pass-through to objMmbId; Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property MmbId() As String
            Get
                Return objMmbId
            End Get
            Set(ByVal Value As String)
                objMmbId = Value
            End Set
        End Property

        Public Sub New()
            MyBase.New()

        End Sub

    End Class

    ''' <summary>
    ''' Three optional decimal elements, each paired with a Specified flag because a Decimal field
    ''' cannot be Nothing and would otherwise always be written.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="FinancialInstrumentQuantityChoice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Class FinancialInstrumentQuantityChoice

        ''' <summary>
        ''' DataType decimal writes the value in invariant XML number form, such as 1234.5.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Unit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objUnit As Decimal

        ''' <summary>
        ''' While False, objUnit is skipped on output even if it holds a nonzero number; it is set
        ''' by the Unit setter or by the serializer when a Unit element is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objUnitSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="FaceAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objFaceAmt As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objFaceAmtSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AmtsdVal", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objAmtsdVal As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objAmtsdValSpecified As Boolean

        ''' <summary>
        ''' Returns objUnit unchanged, which is 0 on a new instance even though the element is not
        ''' yet specified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Unit() As Decimal
            Get
                Return objUnit
            End Get
            Set(ByVal Value As Decimal)
                objUnit = Value
                ' Assigning 0 through the property still raises the flag, so an explicit zero is
                ' written as Unit 0 while an untouched field is left out.
                objUnitSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Same pattern for FaceAmt: the setter stores the value and raises objFaceAmtSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property FaceAmt() As Decimal
            Get
                Return objFaceAmt
            End Get
            Set(ByVal Value As Decimal)
                objFaceAmt = Value
                objFaceAmtSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Same pattern for AmtsdVal; nothing here clears the other two flags, so setting several
        ''' writes several elements.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property AmtsdVal() As Decimal
            Get
                Return objAmtsdVal
            End Get
            Set(ByVal Value As Decimal)
                objAmtsdVal = Value
                objAmtsdValSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' All three decimals start at 0 with their flags False, so a new instance serializes with
        ''' no children.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

    End Class

    ''' <summary>
    ''' Gathers an account's Id, Tp, Ccy, Nm, Ownr and Svcr elements; the four class-typed ones are
    ''' lazily created on read and the two strings are plain pass-throughs.
    ''' </summary>
    <System.Serializable(), _
   System.Xml.Serialization.XmlType(TypeName:="CashAccount20", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
   System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public Class CashAccount20

        ''' <summary>
        ''' Type binds the Id element to AccountIdentification4Choice, whose own fields then decide
        ''' which child elements appear inside it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AccountIdentification4Choice), ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
       System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public objId As AccountIdentification4Choice

        ''' <summary>
        ''' Tp here is a CashAccountType2 object, unlike the string Tp in
        ''' AlternateSecurityIdentification2.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CashAccountType2), ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objTp As CashAccountType2

        ''' <summary>
        ''' Ccy is stored as a raw string with no check on format or length.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Ccy", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objCcy As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objNm As String

        ''' <summary>
        ''' Type binds Ownr to PartyIdentification32.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PartyIdentification32), ElementName:="Ownr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objOwnr As PartyIdentification32

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="Svcr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objSvcr As BranchAndFinancialInstitutionIdentification4

        ''' <summary>
        ''' Reading Id creates an empty AccountIdentification4Choice if needed, so account.Id.IBAN
        ''' can be assigned in one step.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Id() As AccountIdentification4Choice
            Get
                ' Once created here, the empty Id child stays in objId and is serialized as an Id
                ' element from then on.
                If objId Is Nothing Then
                    objId = New AccountIdentification4Choice
                End If
                Return objId
            End Get
            Set(ByVal Value As AccountIdentification4Choice)
                objId = Value
            End Set
        End Property

        ''' <summary>
        ''' Same lazy creation for Tp; any read, even for display, adds a Tp element to the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Tp() As CashAccountType2
            Get
                If objTp Is Nothing Then
                    objTp = New CashAccountType2
                End If
                Return objTp
            End Get
            Set(ByVal Value As CashAccountType2)
                objTp = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Ccy() As String
            Get
                Return objCcy
            End Get
            Set(ByVal Value As String)
                objCcy = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Nm() As String
            Get
                Return objNm
            End Get
            Set(ByVal Value As String)
                objNm = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading Ownr creates and keeps an empty PartyIdentification32 when the field is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Ownr() As PartyIdentification32
            Get
                If objOwnr Is Nothing Then
                    objOwnr = New PartyIdentification32
                End If
                Return objOwnr
            End Get
            Set(ByVal Value As PartyIdentification32)
                objOwnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading Svcr creates an empty BranchAndFinancialInstitutionIdentification4, which in
        ''' turn lazily creates its own children, so account.Svcr.FinInstnId builds two levels at
        ''' once.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property Svcr() As BranchAndFinancialInstitutionIdentification4
            Get
                If objSvcr Is Nothing Then
                    objSvcr = New BranchAndFinancialInstitutionIdentification4
                End If
                Return objSvcr
            End Get
            Set(ByVal Value As BranchAndFinancialInstitutionIdentification4)
                objSvcr = Value
            End Set
        End Property

        ''' <summary>
        ''' Leaves every field Nothing; children appear only when a getter is read, a setter is
        ''' called or the serializer fills them.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

    End Class
    ''' <summary>
    ''' Links a FinInstnId child and a BrnchId child, both created on first read by their getters.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="BranchAndFinancialInstitutionIdentification4", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Class BranchAndFinancialInstitutionIdentification4

        ''' <summary>
        ''' Type binds the FinInstnId element to FinancialInstitutionIdentification7.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(FinancialInstitutionIdentification7), ElementName:="FinInstnId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objFinInstnId As FinancialInstitutionIdentification7

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchData2), ElementName:="BrnchId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public objBrnchId As BranchData2

        ''' <summary>
        ''' A first read stores a new empty FinancialInstitutionIdentification7 in objFinInstnId;
        ''' assigning Nothing afterwards removes the element from the output again.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property FinInstnId() As FinancialInstitutionIdentification7
            Get
                If objFinInstnId Is Nothing Then
                    objFinInstnId = New FinancialInstitutionIdentification7
                End If
                Return objFinInstnId
            End Get
            Set(ByVal Value As FinancialInstitutionIdentification7)
                objFinInstnId = Value
            End Set
        End Property

        ''' <summary>
        ''' Same lazy pattern for BrnchId; check objBrnchId instead of the property to test for
        ''' presence without creating one.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
            Public Property BrnchId() As BranchData2
            Get
                If objBrnchId Is Nothing Then
                    objBrnchId = New BranchData2
                End If
                Return objBrnchId
            End Get
            Set(ByVal Value As BranchData2)
                objBrnchId = Value
            End Set
        End Property

        ''' <summary>
        ''' Creates no children, so an instance written straight after construction has no
        ''' FinInstnId or BrnchId elements.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

    End Class
End Namespace
