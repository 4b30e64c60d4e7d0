' Represents a choice between a DocumentType3Code value (Cd) and a free-text Prtry for
' XmlSerializer. The class holds both alternatives. Which ones reach the XML depends only on
' __CdSpecified and on whether __Prtry is Nothing.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="CreditorReferenceType1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class CreditorReferenceType1Choice

        <XmlElement(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Cd As DocumentType3Code

        ''' <summary>
        ''' This flag is matched to __Cd by name. While it is False, Cd is left out even though the
        ''' enum field always holds some value.
        ''' </summary>
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __CdSpecified As Boolean

        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Prtry As String


        <XmlIgnore()> Public Property Cd() As DocumentType3Code
            Get
                Return __Cd
            End Get
            Set(ByVal value As DocumentType3Code)
                __Cd = value
                ' Any assignment through Cd marks it as present, including the enum's default
                ' value. Clearing the flag is the only way to drop Cd again.
                __CdSpecified = True
            End Set
        End Property


        <XmlIgnore()> Public Property Prtry() As String
            Get
                Return __Prtry
            End Get
            Set(ByVal value As String)
                __Prtry = value
            End Set
        End Property

    End Class
End Namespace
