' Offers the choice between an ISIN string and a proprietary AlternateSecurityIdentification2 for
' XmlSerializer. Either or both fields may be filled. Each is written only while it is not
' Nothing.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="SecurityIdentification4Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class SecurityIdentification4Choice

        <XmlElement(ElementName:="ISIN", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __ISIN As String

        <XmlElement(Type:=GetType(AlternateSecurityIdentification2), ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Prtry As AlternateSecurityIdentification2

        <XmlIgnore()> Public Property ISIN() As String
            Get
                Return __ISIN
            End Get
            Set(ByVal value As String)
                __ISIN = value
            End Set
        End Property

        <XmlIgnore()> Public Property Prtry() As AlternateSecurityIdentification2
            Get
                ' Reading Prtry creates an empty alternate identification. After that, Prtry is
                ' serialized next to any ISIN, so test __Prtry instead of the property when
                ' checking which alternative is used.
                If (__Prtry Is Nothing) Then __Prtry = New AlternateSecurityIdentification2
                Return __Prtry
            End Get
            Set(ByVal value As AlternateSecurityIdentification2)
                __Prtry = value
            End Set
        End Property

    End Class
End Namespace
