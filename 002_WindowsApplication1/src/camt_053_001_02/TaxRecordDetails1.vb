' Pairs a tax period with an amount for one tax record of a camt.053.001.02 entry; TaxAmount1
' holds these records in its Dtls collection. Both members are class-typed and created empty on
' first read.
Imports System.Xml
Imports System.Xml.Serialization


Namespace camt_053_001_02
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxRecordDetails1", Namespace:= _
    "urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class TaxRecordDetails1


   
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TaxPeriod1), ElementName:="Prd", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objPrd As TaxPeriod1

    <Xml.Serialization.XmlIgnore()> _
    Public Property Prd() As TaxPeriod1
        Get
            ' A new TaxPeriod1 fills Yr with the current time but leaves its flag down. Reading
            ' Prd on an empty record therefore yields a Prd element without Yr inside.
            If (Me.objPrd Is Nothing) Then
                Me.objPrd = New TaxPeriod1()
            End If
            Return Me.objPrd
        End Get
        Set(ByVal value As TaxPeriod1)
            Me.objPrd = value
        End Set
    End Property

    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objAmt As ActiveOrHistoricCurrencyAndAmount

    <Xml.Serialization.XmlIgnore()> _
    Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
        Get
            ' Same create-on-read rule for Amt: any read makes an Amt element.
            If (Me.objAmt Is Nothing) Then
                Me.objAmt = New ActiveOrHistoricCurrencyAndAmount()
            End If
            Return Me.objAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            Me.objAmt = value
        End Set
    End Property
End Class
End Namespace
