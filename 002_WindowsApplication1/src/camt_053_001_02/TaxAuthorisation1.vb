Imports System.Xml.Serialization

Namespace camt_053_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxAuthorisation1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
    Public Class TaxAuthorisation1
        
        ''' <summary>
        ''' IsNullable is False, so a Nothing value produces no Titl element rather than a
        ''' nil-marked one, while an empty string still yields an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Titl", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTitl As String
        
        <System.Xml.Serialization.XmlElementAttribute("Nm", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNm As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Titl() As String
            Get
                Return Me.objTitl
            End Get
            Set(ByVal value As String)
                Me.objTitl = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Nm() As String
            Get
                Return Me.objNm
            End Get
            Set(ByVal value As String)
                Me.objNm = value
            End Set
        End Property
        
    End Class
    
End Namespace
