' Holds the two alternatives for an account type, Cd as an enumeration value and Prtry as text,
' for XmlSerializer. Properties wrap the serialized fields. Only the setter for Cd also records
' that a value was given.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="CashAccountType2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class CashAccountType2

        <XmlElement(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Cd As CashAccountType4Code

        ''' <summary>
        ''' XmlSerializer pairs this flag with __Cd by name. An enum field can never be null, so Cd
        ''' is written only while this is True.
        ''' </summary>
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __CdSpecified As Boolean

        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Prtry As String


        <XmlIgnore()> Public Property Cd() As CashAccountType4Code
            Get
                Return __Cd
            End Get
            Set(ByVal value As CashAccountType4Code)
                __Cd = value
                ' Going through the property is what makes Cd appear in the output. Writing __Cd
                ' directly leaves the flag False and the element unwritten.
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
