' Describes an amount range as a lower boundary FrAmt and an upper boundary ToAmt, both of type
' AmountRangeBoundary1, for XmlSerializer. The properties create each boundary on first read.
' Nothing here compares the two boundaries or checks that FrAmt lies below ToAmt.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="FromToAmountRange", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class FromToAmountRange

        <XmlElement(Type:=GetType(AmountRangeBoundary1), ElementName:="FrAmt", IsNullable:=False, _
                Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __FrAmt As AmountRangeBoundary1

        <XmlElement(Type:=GetType(AmountRangeBoundary1), ElementName:="ToAmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __ToAmt As AmountRangeBoundary1

        <XmlIgnore()> Public Property FrAmt() As AmountRangeBoundary1
            Get
                ' Creating the boundary on read lets callers set FrAmt's members directly. The
                ' side effect is that the element is serialized from then on.
                If (__FrAmt Is Nothing) Then __FrAmt = New AmountRangeBoundary1
                Return __FrAmt
            End Get
            Set(ByVal value As AmountRangeBoundary1)
                __FrAmt = value
            End Set
        End Property

        <XmlIgnore()> Public Property ToAmt() As AmountRangeBoundary1
            Get
                ' ToAmt follows the same rule: after one read it is never Nothing again unless
                ' assigned Nothing.
                If (__ToAmt Is Nothing) Then __ToAmt = New AmountRangeBoundary1
                Return __ToAmt
            End Get
            Set(ByVal value As AmountRangeBoundary1)
                __ToAmt = value
            End Set
        End Property

    End Class
End Namespace
