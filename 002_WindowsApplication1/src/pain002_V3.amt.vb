' Carries an AmountType3Choice with two alternatives, InstdAmt and EqvtAmt, for XmlSerializer. The
' public fields hold the element mapping, and the XmlIgnore properties wrap them so each element
' is mapped only once.
Imports System.Xml.Serialization
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AmountType3Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AmountType3Choice
    ''' <summary>
    ''' Written as InstdAmt only while non-null; with IsNullable False, a null field produces no
    ''' element rather than an xsi:nil one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InstdAmt", GetType(ActiveOrHistoricCurrencyAndAmount), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __InstdAmt As ActiveOrHistoricCurrencyAndAmount
    <System.Xml.Serialization.XmlElementAttribute("EqvtAmt", GetType(EquivalentAmount2), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __EqvtAmt As EquivalentAmount2

    ''' <summary>
    ''' Reading this getter on an empty instance creates and stores an empty
    ''' ActiveOrHistoricCurrencyAndAmount. The next serialization then writes an InstdAmt element
    ''' even if nothing was set on it, so test the field, not the property, when checking for
    ''' presence.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property InstdAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            If Me.__InstdAmt Is Nothing Then
                Me.__InstdAmt = New ActiveOrHistoricCurrencyAndAmount()
            End If
            Return Me.__InstdAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            Me.__InstdAmt = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property EqvtAmt() As EquivalentAmount2
        Get
            If Me.__EqvtAmt Is Nothing Then
                Me.__EqvtAmt = New EquivalentAmount2()
            End If
            Return Me.__EqvtAmt
        End Get
        Set(ByVal value As EquivalentAmount2)
            Me.__EqvtAmt = value
        End Set
    End Property

End Class
