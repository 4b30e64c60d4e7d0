' Represents a choice between a FinancialInstrumentQuantityChoice (Qty) and a ProprietaryQuantity1
' (Prtry) for XmlSerializer. The class holds both alternatives. Whichever fields are not Nothing
' are written, and both getters create their object on first read.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="TransactionQuantities1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class TransactionQuantities1Choice

        <XmlElement(Type:=GetType(FinancialInstrumentQuantityChoice), ElementName:="Qty", IsNullable:=False, _
                Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Qty As FinancialInstrumentQuantityChoice

        <XmlElement(Type:=GetType(ProprietaryQuantity1), ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Prtry As ProprietaryQuantity1

        <XmlIgnore()> Public Property Qty() As FinancialInstrumentQuantityChoice
            Get
                ' Reading Qty stores an empty FinancialInstrumentQuantityChoice. That makes Qty
                ' appear in the output from then on, so test __Qty to see which alternative is
                ' really filled.
                If (__Qty Is Nothing) Then __Qty = New FinancialInstrumentQuantityChoice
                Return __Qty
            End Get
            Set(ByVal value As FinancialInstrumentQuantityChoice)
                __Qty = value
            End Set
        End Property

        <XmlIgnore()> Public Property Prtry() As ProprietaryQuantity1
            Get
                ' Reading Prtry likewise creates and keeps an empty ProprietaryQuantity1. Reading
                ' both properties therefore leads to both alternatives being written.
                If (__Prtry Is Nothing) Then __Prtry = New ProprietaryQuantity1
                Return __Prtry
            End Get
            Set(ByVal value As ProprietaryQuantity1)
                __Prtry = value
            End Set
        End Property

    End Class
End Namespace
