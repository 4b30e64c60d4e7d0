' Carries a proprietary quantity as two strings, Tp and Qty, for XmlSerializer. Properties pass
' values straight to the serialized fields.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="ProprietaryQuantity1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class ProprietaryQuantity1

        <XmlElement(ElementName:="Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Tp As String

        ''' <summary>
        ''' Qty is mapped as a string, so the value is copied as text in both directions. It is
        ''' never parsed or checked as a number here.
        ''' </summary>
        <XmlElement(ElementName:="Qty", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Qty As String

        <XmlIgnore()> Public Property Tp() As String
            Get
                Return __Tp
            End Get
            Set(ByVal value As String)
                __Tp = value
            End Set
        End Property

        <XmlIgnore()> Public Property Qty() As String
            Get
                Return __Qty
            End Get
            Set(ByVal value As String)
                __Qty = value
            End Set
        End Property

    End Class
End Namespace
