' Models one charge record of a camt.053.001.02 statement for the .NET XmlSerializer. The
' serializer reads and writes the public obj-prefixed fields under their XmlElement names. The
' same-named properties are marked XmlIgnore, so only the fields shape the XML. Properties of
' class type build an empty child object on first read, and that object then appears as an empty
' element when serialized. Enum and Decimal members each have a companion Specified flag that
' their setter raises and the serializer checks before writing the element.
Imports System.Xml
Imports System.Xml.Serialization


Namespace camt_053_001_02
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ChargesInformation6", Namespace:= _
    "urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ChargesInformation6


    ''' <summary>
    ''' The serializer writes elements in the order the fields are declared, so moving a field moves
    ''' its element in the output. Because IsNullable is False, a Nothing field is left out entirely
    ''' rather than written with xsi:nil.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="TtlChrgsAndTaxAmt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTtlChrgsAndTaxAmt As ActiveOrHistoricCurrencyAndAmount

    <Xml.Serialization.XmlIgnore()> _
    Public Property TtlChrgsAndTaxAmt() As ActiveOrHistoricCurrencyAndAmount 
        Get
            ' Creating the object on read lets callers chain into TtlChrgsAndTaxAmt without a null
            ' check. However, any read, even one only meant to inspect it, leaves a non-Nothing
            ' field that serializes as an element. Test objTtlChrgsAndTaxAmt directly to see
            ' whether the element is present.
            If (Me.objTtlChrgsAndTaxAmt Is Nothing) Then
                Me.objTtlChrgsAndTaxAmt = New ActiveOrHistoricCurrencyAndAmount()
            End If
            Return Me.objTtlChrgsAndTaxAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            ' Assigning Nothing returns the element to the absent state until the getter is read
            ' again.
            Me.objTtlChrgsAndTaxAmt = value
        End Set
    End Property

    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="Amt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objAmt As ActiveOrHistoricCurrencyAndAmount

    <Xml.Serialization.XmlIgnore()> _
    Public Property Amt() As ActiveOrHistoricCurrencyAndAmount 
        Get
            ' Same create-on-read rule: reading Amt on an instance without one makes an empty Amt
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

    
    ''' <summary>
    ''' An enum field cannot be Nothing, so presence rests on objCdtDbtIndSpecified. The serializer
    ''' writes CdtDbtInd only while that flag is True, and sets the flag when it reads the element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="CdtDbtInd", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objCdtDbtInd As CreditDebitCode

    <Xml.Serialization.XmlIgnore()> _
    Public Property CdtDbtInd() As CreditDebitCode
        Get
            Return Me.objCdtDbtInd
        End Get
        Set(ByVal value As CreditDebitCode)
            Me.objCdtDbtInd = value
            ' Raising the flag here is what lets a value assigned through the property reach the
            ' XML. Assigning objCdtDbtInd directly leaves the flag unchanged, and nothing in the
            ' class lowers it, so dropping the element means setting objCdtDbtIndSpecified to
            ' False.
            objCdtDbtIndSpecified = True
        End Set
    End Property

    
    ''' <summary>
    ''' XmlSerializer pairs this flag with objCdtDbtInd by name: the field name plus Specified.
    ''' Renaming either one breaks the pairing, and the enum is then always written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objCdtDbtIndSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ChargeType2Choice), ElementName:="Tp", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTp As ChargeType2Choice

    <Xml.Serialization.XmlIgnore()> _
    Public Property Tp() As ChargeType2Choice   
        Get
            ' Reading Tp on a fresh instance creates an empty ChargeType2Choice, which is then
            ' written as a Tp element.
            If (Me.objTp Is Nothing) Then
                Me.objTp = New ChargeType2Choice()
            End If
            Return Me.objTp
        End Get
        Set(ByVal value As ChargeType2Choice)
            Me.objTp = value
        End Set
    End Property

       
    ''' <summary>
    ''' A Decimal starts at 0, so without the flag an untouched Rate would be written as 0. Example:
    ''' Rate = 0.5D through the property writes a Rate element of 0.5, while a new instance with
    ''' Rate never set writes no Rate at all.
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
            objRateSpecified = True
        End Set
    End Property

    
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objRateSpecified As Boolean

    ''' <summary>
    ''' Br follows the same flag rule as CdtDbtInd. Only the property setter, or deserializing a Br
    ''' element, makes it appear in output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Br", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objBr As ChargeBearerType1Code

    <Xml.Serialization.XmlIgnore()> _
    Public Property Br() As ChargeBearerType1Code
        Get
            Return Me.objBr
        End Get
        Set(ByVal value As ChargeBearerType1Code)
            Me.objBr = value
            objBrSpecified = True
        End Set
    End Property

    
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objBrSpecified As Boolean

    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="Pty", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objPty As BranchAndFinancialInstitutionIdentification4

    <Xml.Serialization.XmlIgnore()> _
    Public Property Pty() As BranchAndFinancialInstitutionIdentification4
        Get
            ' Since Pty is created on first read, Pty IsNot Nothing is always true and says
            ' nothing about whether the element was in the input.
            If (Me.objPty Is Nothing) Then
                Me.objPty = New BranchAndFinancialInstitutionIdentification4()
            End If
            Return Me.objPty
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me.objPty = value
        End Set
    End Property

    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TaxCharges2), ElementName:="Tax", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTax As TaxCharges2

    <Xml.Serialization.XmlIgnore()> _
    Public Property Tax() As TaxCharges2
        Get
            ' Same create-on-read rule: Tax is written whenever objTax is not Nothing.
            If (Me.objTax Is Nothing) Then
                Me.objTax = New TaxCharges2()
            End If
            Return Me.objTax
        End Get
        Set(ByVal value As TaxCharges2)
            Me.objTax = value
        End Set
    End Property
End Class
End Namespace
