' Describes a tax period of a camt.053.001.02 entry for XmlSerializer as a year, a period code and
' a from-to date range. Yr holds a local date behind a Specified flag, and YrUtc exposes the same
' value converted to and from UTC. The period code is an enum behind its own flag, and the date
' range is created on first read.
Imports System.Xml
Imports System.Xml.Serialization


Namespace camt_053_001_02
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxPeriod1", Namespace:= _
    "urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class TaxPeriod1

    Public Sub New()
        MyBase.New()
        ' Yr starts at the current local date and time, but objYrSpecified stays False, so this
        ' default is never written. Only the Yr or YrUtc setter, or reading a Yr element, makes it
        ' appear.
        Me.objYr = System.DateTime.Now
    End Sub

    ''' <summary>
    ''' DataType date makes the serializer write only the date part; any time of day held in objYr
    ''' is dropped from the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Yr", Form:=Schema.XmlSchemaForm.Qualified, DataType:="date", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objYr As Date

    <Xml.Serialization.XmlIgnore()> _
    Public Property Yr() As Date
        Get
            Return Me.objYr
        End Get
        Set(ByVal value As Date)
            Me.objYr = value
            objYrSpecified = True
        End Set
    End Property

    <Xml.Serialization.XmlIgnore()> _
    Public Property YrUtc() As Date
        Get
            ' ToUniversalTime treats a value of Unspecified kind as local. In a UTC+2 zone, local
            ' 01:00 returns 23:00 of the previous day, which names the previous day once written
            ' as a date.
            Return objYr.ToUniversalTime
        End Get
        Set(ByVal value As Date)
            ' ToLocalTime treats an Unspecified-kind input as UTC. In a UTC+2 zone, 23:00 UTC is
            ' stored as 01:00 of the next local day. Like the Yr setter, this raises the flag.
            objYr = value.ToLocalTime
            objYrSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objYrSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTp As TaxRecordPeriod1Code

    <Xml.Serialization.XmlIgnore()> _
    Public Property Tp() As TaxRecordPeriod1Code
        Get
            Return Me.objTp
        End Get
        Set(ByVal value As TaxRecordPeriod1Code)
            Me.objTp = value
            objTpSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTpSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DatePeriodDetails), ElementName:="FrToDt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objFrToDt As DatePeriodDetails

    <Xml.Serialization.XmlIgnore()> _
    Public Property FrToDt() As DatePeriodDetails
        Get
            ' Reading FrToDt creates an empty DatePeriodDetails, which then serializes as an
            ' FrToDt element.
            If (Me.objFrToDt Is Nothing) Then
                Me.objFrToDt = New DatePeriodDetails()
            End If
            Return Me.objFrToDt
        End Get
        Set(ByVal value As DatePeriodDetails)
            Me.objFrToDt = value
        End Set
    End Property
End Class
End Namespace
