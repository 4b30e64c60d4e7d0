' Pairs an optional Tp type block with a Ref string for XmlSerializer. The public fields carry the
' XML mapping, and the properties wrap them. Both elements are omitted while their fields are
' Nothing.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="CreditorReferenceInformation2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class CreditorReferenceInformation2

        <XmlElement(Type:=GetType(CreditorReferenceType2), ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Tp As CreditorReferenceType2

        <XmlElement(ElementName:="Ref", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Ref As String

        <XmlIgnore()> Public Property Tp() As CreditorReferenceType2
            Get
                ' The first read of Tp stores a new, empty CreditorReferenceType2. From then on an
                ' empty Tp element is serialized, so check __Tp when deciding whether a type was
                ' really supplied.
                If (__Tp Is Nothing) Then __Tp = New CreditorReferenceType2
                Return __Tp
            End Get
            Set(ByVal value As CreditorReferenceType2)
                __Tp = value
            End Set
        End Property

        <XmlIgnore()> Public Property Ref() As String
            Get
                Return __Ref
            End Get
            Set(ByVal value As String)
                __Ref = value
            End Set
        End Property

    End Class
End Namespace
