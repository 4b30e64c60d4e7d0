' Holds an amount-range criterion of a camt.053.001.02 statement for XmlSerializer: a lower bound,
' an upper bound, a from-to range, an equal-to amount or a not-equal-to amount. Each member is
' written whenever its field is not Nothing or its Specified flag is True. Nothing in the class
' makes one member exclude another, so the caller decides which single element to fill.
' Class-typed members appear as soon as their property is read, because the getters create empty
' objects.
Imports System.Xml
Imports System.Xml.Serialization


Namespace camt_053_001_02

<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ImpliedCurrencyAmountRangeChoice", Namespace:= _
    "urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ImpliedCurrencyAmountRangeChoice


    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountRangeBoundary1), ElementName:="FrAmt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objFrAmt As AmountRangeBoundary1

    <Xml.Serialization.XmlIgnore()> _
    Public Property FrAmt() As AmountRangeBoundary1   
        Get
            ' Reading FrAmt, even just to inspect it, creates an empty bound. FrAmt then appears
            ' in output alongside whatever else is filled, so check objFrAmt for Nothing instead.
            If (Me.objFrAmt Is Nothing) Then
                Me.objFrAmt = New  AmountRangeBoundary1()
            End If
            Return Me.objFrAmt
        End Get
        Set(ByVal value As AmountRangeBoundary1)
            Me.objFrAmt = value
        End Set
    End Property

    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountRangeBoundary1), ElementName:="ToAmt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objToAmt As AmountRangeBoundary1

    <Xml.Serialization.XmlIgnore()> _
    Public Property ToAmt() As AmountRangeBoundary1  
        Get
            ' Same create-on-read rule as FrAmt: any read of ToAmt makes a ToAmt element.
            If (Me.objToAmt Is Nothing) Then
                Me.objToAmt = New AmountRangeBoundary1()
            End If
            Return Me.objToAmt
        End Get
        Set(ByVal value As AmountRangeBoundary1)
            Me.objToAmt = value
        End Set
    End Property

   
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(FromToAmountRange), ElementName:="FrToAmt", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objFrToAmt As FromToAmountRange

    <Xml.Serialization.XmlIgnore()> _
    Public Property FrToAmt() As FromToAmountRange
        Get
            ' Reading FrToAmt likewise adds an empty FrToAmt element to the output.
            If (Me.objFrToAmt Is Nothing) Then
                Me.objFrToAmt = New FromToAmountRange()
            End If
            Return Me.objFrToAmt
        End Get
        Set(ByVal value As FromToAmountRange)
            Me.objFrToAmt = value
        End Set
    End Property

       
    ''' <summary>
    ''' A Decimal cannot be absent, so objEQAmtSpecified decides whether EQAmt is written. The
    ''' serializer formats the value in invariant culture, so 1500.25 appears as 1500.25 whatever
    ''' the machine's decimal separator.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="EQAmt", Form:=Schema.XmlSchemaForm.Qualified, DataType:="decimal", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objEQAmt As Decimal

    <Xml.Serialization.XmlIgnore()> _
    Public Property EQAmt() As Decimal
        Get
            Return Me.objEQAmt
        End Get
        Set(ByVal value As Decimal)
            Me.objEQAmt = value
            ' Because the setter raises the flag, EQAmt = 0D writes an element of 0. A never-set
            ' EQAmt stays out of the XML.
            objEQAmtSpecified = True
        End Set
    End Property

    
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objEQAmtSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="NEQAmt", Form:=Schema.XmlSchemaForm.Qualified, DataType:="decimal", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objNEQAmt As Decimal

    <Xml.Serialization.XmlIgnore()> _
    Public Property NEQAmt() As Decimal
        Get
            Return Me.objNEQAmt
        End Get
        Set(ByVal value As Decimal)
            Me.objNEQAmt = value
            ' Same rule as EQAmt. Setting both EQAmt and NEQAmt writes both elements.
            objNEQAmtSpecified = True
        End Set
    End Property

   
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objNEQAmtSpecified As Boolean
End Class
End Namespace
