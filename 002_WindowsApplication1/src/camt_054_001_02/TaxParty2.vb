' Describes a tax party with three text fields, TaxId, RegnId and TaxTp, plus an optional Authstn
' block, for XmlSerializer. The public fields carry the XML mapping and the properties wrap them.
' The three strings are plain pass-through. Only Authstn is created on demand.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="TaxParty2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class TaxParty2

        ''' <summary>
        ''' TaxId, RegnId and TaxTp are all stored as strings. Each is omitted when Nothing; an
        ''' empty string is still written as an empty element.
        ''' </summary>
        <XmlElement(ElementName:="TaxId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TaxId As String

        <XmlElement(ElementName:="RegnId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __RegnId As String

        <XmlElement(ElementName:="TaxTp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TaxTp As String

        ''' <summary>
        ''' Authstn is a nested complex type. It is left out while __Authstn is Nothing.
        ''' </summary>
        <XmlElement(Type:=GetType(TaxAuthorisation1), ElementName:="Authstn", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Authstn As TaxAuthorisation1

        <XmlIgnore()> Public Property TaxId() As String
            Get
                Return __TaxId
            End Get
            Set(ByVal value As String)
                __TaxId = value
            End Set
        End Property

        <XmlIgnore()> Public Property RegnId() As String
            Get
                Return __RegnId
            End Get
            Set(ByVal value As String)
                __RegnId = value
            End Set
        End Property

        <XmlIgnore()> Public Property TaxTp() As String
            Get
                Return __TaxTp
            End Get
            Set(ByVal value As String)
                __TaxTp = value
            End Set
        End Property

        <XmlIgnore()> Public Property Authstn() As TaxAuthorisation1
            Get
                ' The first read of Authstn stores a new TaxAuthorisation1. From then on an
                ' Authstn element appears in the output even if none of its members were set.
                ' Assign Nothing to remove it.
                If (__Authstn Is Nothing) Then __Authstn = New TaxAuthorisation1
                Return __Authstn
            End Get
            Set(ByVal value As TaxAuthorisation1)
                __Authstn = value
            End Set
        End Property

    End Class
End Namespace
