Imports System.Xml.Serialization

<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="FinancialIdentificationSchemeName1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class FinancialIdentificationSchemeName1Choice
    ''' <summary>
    ''' IsNullable False means a Nothing value writes no Cd element at all. Nothing in this class
    ''' keeps Cd and Prtry exclusive, so if both are non-null both elements are written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Cd As String
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Prtry As String
    ''' <summary>
    ''' Plain pass-through with no on-demand creation, so it reads as Nothing until assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Cd() As String
        Get
            Return Me.__Cd
        End Get
        Set(ByVal value As String)
            Me.__Cd = value
        End Set
    End Property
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
