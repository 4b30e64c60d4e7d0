' Describes a GenericFinancialIdentification1 with an Id string, an optional SchmeNm held as a
' FinancialIdentificationSchemeName1Choice, and an Issr string. XmlSerializer maps the three
' public fields to qualified elements. The XmlIgnore properties forward to those fields, and only
' the SchmeNm getter creates its object on demand.
Imports System.Xml.Serialization
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="GenericFinancialIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class GenericFinancialIdentification1
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Id As String
    ''' <summary>
    ''' A null field means no SchmeNm element is written; when present, the nested type contributes
    ''' its own Cd or Prtry child.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SchmeNm", GetType(FinancialIdentificationSchemeName1Choice), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __SchmeNm As FinancialIdentificationSchemeName1Choice

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __Issr As String

    ''' <summary>
    ''' Pass-through; leaving it Nothing omits the Id element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Id() As String
        Get
            Return Me.__Id
        End Get
        Set(ByVal value As String)
            Me.__Id = value
        End Set
    End Property

    ''' <summary>
    ''' The first read on an empty instance stores a new, empty scheme choice, after which
    ''' serialization writes an empty SchmeNm element. Assign Nothing to remove it again.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SchmeNm() As FinancialIdentificationSchemeName1Choice
        Get
            If Me.__SchmeNm Is Nothing Then
                Me.__SchmeNm = New FinancialIdentificationSchemeName1Choice()
            End If
            Return Me.__SchmeNm
        End Get
        Set(ByVal value As FinancialIdentificationSchemeName1Choice)
            Me.__SchmeNm = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Issr() As String
        Get
            Return Me.__Issr
        End Get
        Set(ByVal value As String)
            Me.__Issr = value
        End Set
    End Property

End Class
