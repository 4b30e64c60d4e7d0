' Describes a referred document through a Tp block, a number Nb and an optional related date
' RltdDt for XmlSerializer. RltdDt and RltdDtUtc share one field and one Specified flag. They
' differ only in the time-zone conversion applied on the way in and out.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="ReferredDocumentInformation3", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class ReferredDocumentInformation3

        <XmlElement(Type:=GetType(ReferredDocumentType2), ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Tp As ReferredDocumentType2

        <XmlElement(ElementName:="Nb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Nb As String

        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar date of __RltdDt, dropping
        ''' the time of day.
        ''' </summary>
        <XmlElement(ElementName:="RltdDt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __RltdDt As Date = Date.Now

        ''' <summary>
        ''' Matched to __RltdDt by name: RltdDt is serialized only while this is True. On reading,
        ''' the serializer sets it when the element is present.
        ''' </summary>
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __RltdDtSpecified As Boolean

        <XmlIgnore()> Public Property Tp() As ReferredDocumentType2
            Get
                If (__Tp Is Nothing) Then __Tp = New ReferredDocumentType2
                Return __Tp
            End Get
            Set(ByVal value As ReferredDocumentType2)
                __Tp = value
            End Set
        End Property

        <XmlIgnore()> Public Property Nb() As String
            Get
                Return __Nb
            End Get
            Set(ByVal value As String)
                __Nb = value
            End Set
        End Property

        <XmlIgnore()> Public Property RltdDt() As Date
            Get
                Return __RltdDt
            End Get
            Set(ByVal value As Date)
                __RltdDt = value
                ' Setting RltdDt through either property marks the date as present.
                __RltdDtSpecified = True
            End Set
        End Property

        ' convert from/to UTC(UniversalTime) and LocalTime
        <XmlIgnore()> Public Property RltdDtUtc() As Date
            Get
                ' ToUniversalTime treats an Unspecified-kind value as local. So on a machine at
                ' UTC+2, a stored 10:00 is returned as 08:00.
                Return __RltdDt.ToUniversalTime()
            End Get
            Set(ByVal value As Date)
                ' ToLocalTime treats an Unspecified-kind value as UTC. At UTC+2, assigning 23:30
                ' stores 01:30 on the next day, so the written date moves forward by one.
                __RltdDt = value.ToLocalTime()
                __RltdDtSpecified = True
            End Set
        End Property

    End Class
End Namespace
