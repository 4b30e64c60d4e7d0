' Holds one tax amount of a camt.053.001.02 entry for XmlSerializer: a rate, a taxable base, a
' total and a list of detail records. The rate uses a Specified flag. The two amounts are created
' empty on first read. The details form a collection whose items are each written as a Dtls
' element.
Imports System.Xml
Imports System.Xml.Serialization


Namespace camt_053_001_02

<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxAmount1", Namespace:= _
    "urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class TaxAmount1


    ''' <summary>
    ''' objRateSpecified keeps an unset Rate, which holds 0, out of the XML. Rate = 7.5D through the
    ''' property writes a Rate element of 7.5.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Rate", Form:=Schema.XmlSchemaForm.Qualified, DataType:="decimal", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objRate As Decimal

    <Xml.Serialization.XmlIgnore()> _
    Public Property Rate() As Decimal
        Get
            Return Me.objRate
        End Get
        Set(ByVal value As Decimal)
            Me.objRate = value
            ' Direct writes to objRate skip this step, so such a value is not serialized unless
            ' the flag is also set.
            objRateSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objRateSpecified As Boolean

  
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="TaxblBaseAmt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount

    
    <Xml.Serialization.XmlIgnore()> _
    Public Property TaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount 
        Get
            ' Create-on-read: reading TaxblBaseAmt makes an empty TaxblBaseAmt element appear.
            If (Me.objTaxblBaseAmt Is Nothing) Then
                Me.objTaxblBaseAmt = New ActiveOrHistoricCurrencyAndAmount()
            End If
            Return Me.objTaxblBaseAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            Me.objTaxblBaseAmt = value
        End Set
    End Property

   
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="TtlAmt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTtlAmt As ActiveOrHistoricCurrencyAndAmount

    <Xml.Serialization.XmlIgnore()> _
    Public Property TtlAmt() As ActiveOrHistoricCurrencyAndAmount   
        Get
            ' Same rule for TtlAmt.
            If (Me.objTtlAmt Is Nothing) Then
                Me.objTtlAmt = New ActiveOrHistoricCurrencyAndAmount()
            End If
            Return Me.objTtlAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            Me.objTtlAmt = value
        End Set
    End Property

    
    ''' <summary>
    ''' With XmlElement on a collection field, the serializer writes one Dtls element per item
    ''' directly inside TaxAmount1, with no wrapper element. Items are written in collection order,
    ''' and reading XML adds one item per Dtls element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TaxRecordDetails1), ElementName:="Dtls", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objDtlsCollection As TaxRecordDetails1Collection

    <Xml.Serialization.XmlIgnore()> _
    Public Property DtlsCollection() As TaxRecordDetails1Collection  
        Get
            ' Unlike the single-object getters, creating an empty collection here adds no
            ' elements, because an empty list writes nothing.
            If (Me.objDtlsCollection Is Nothing) Then
                Me.objDtlsCollection = New  TaxRecordDetails1Collection()
            End If
            Return Me.objDtlsCollection
        End Get
        Set(ByVal value As TaxRecordDetails1Collection)
            Me.objDtlsCollection = value
        End Set
    End Property
End Class
End Namespace
