' Holds the two alternatives Cd and Prtry, both as plain strings, for XmlSerializer. Each element
' is written only while its field is not Nothing, so setting both writes both.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="Purpose2Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class Purpose2Choice

        ''' <summary>
        ''' Cd is a string rather than an enumeration here. That means any text is accepted on read
        ''' and write without a Specified flag.
        ''' </summary>
        <XmlElement(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Cd As String

        <XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Prtry As String


        <XmlIgnore()> Public Property Cd() As String
            Get
                Return __Cd
            End Get
            Set(ByVal value As String)
                __Cd = value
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
