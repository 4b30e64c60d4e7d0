' Maps the PersonIdentificationSchemeName1Choice type onto two qualified string elements, Cd and
' Prtry. XmlSerializer reads and writes the public fields, and the XmlIgnore properties just
' forward to them.
Imports System.Xml.Serialization

<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PersonIdentificationSchemeName1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class PersonIdentificationSchemeName1Choice
    ''' <summary>
    ''' A Nothing value leaves Cd out of the output. Setting both Cd and Prtry writes both, since no
    ''' code here enforces a single choice.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Cd As String
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Prtry As String
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cd() As String
        Get
            Return Me.__Cd
        End Get
        Set(ByVal value As String)
            Me.__Cd = value
        End Set
    End Property
    ''' <summary>
    ''' Returns Nothing until assigned, unlike the lazily created reference members elsewhere in
    ''' this namespace's types.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prtry() As String
        Get
            Return Me.__Prtry
        End Get
        Set(ByVal value As String)
            Me.__Prtry = value
        End Set
    End Property
End Class
