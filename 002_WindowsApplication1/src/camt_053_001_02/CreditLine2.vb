' Represents a credit line entry of a camt.053.001.02 statement for XmlSerializer, holding an
' inclusion flag and an amount in public fields that XmlIgnore properties wrap.
Imports System.Xml
Imports System.Xml.Serialization


Namespace camt_053_001_02
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CreditLine2", Namespace:= _
    "urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class CreditLine2


    ''' <summary>
    ''' For a Boolean, the default False would be written as false even if never set.
    ''' objInclSpecified separates "not given" from an explicit false, and only the Incl setter or
    ''' reading an Incl element raises it. Example: Incl = False through the property writes Incl as
    ''' false, while leaving it untouched writes nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Incl", Form:=Schema.XmlSchemaForm.Qualified, DataType:="boolean", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objIncl As Boolean

    <Xml.Serialization.XmlIgnore()> _
    Public Property Incl() As Boolean
        Get
            Return Me.objIncl
        End Get
        Set(ByVal value As Boolean)
            Me.objIncl = value
            objInclSpecified = True
        End Set
    End Property

    
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objInclSpecified As Boolean

    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objAmt As ActiveOrHistoricCurrencyAndAmount

    <Xml.Serialization.XmlIgnore()> _
    Public Property Amt() As ActiveOrHistoricCurrencyAndAmount 
        Get
            ' Reading Amt creates an empty amount object, which then serializes as an empty Amt
            ' element.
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
