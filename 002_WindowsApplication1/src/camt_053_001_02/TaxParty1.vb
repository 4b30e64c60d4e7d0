' Holds a tax party's tax identifier, registration identifier and tax type as three optional
' string elements in the camt.053.001.02 namespace. XmlSerializer writes only the obj fields, each
' omitted when Nothing. The XmlIgnore properties are plain pass-throughs with no defaults, flags
' or checks.
Namespace camt_053_001_02

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxParty1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxParty1

        ''' <summary>
        ''' The identifier is written exactly as stored; nothing here validates its format.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TaxId", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTaxId As [String]

        ''' <summary>
        ''' As with the other strings, Nothing drops RegnId while an empty string writes an empty
        ''' RegnId element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RegnId", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRegnId As [String]

        <System.Xml.Serialization.XmlElementAttribute("TaxTp", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTaxTp As [String]

        ''' <summary>
        ''' Reading any property here has no side effect and returns Nothing when the value is
        ''' absent, unlike the lazily created children in other types of this namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TaxId() As [String]
            Get
                Return Me.objTaxId
            End Get
            Set(ByVal Value As [String])
                Me.objTaxId = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RegnId() As [String]
            Get
                Return Me.objRegnId
            End Get
            Set(ByVal Value As [String])
                Me.objRegnId = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TaxTp() As [String]
            Get
                Return Me.objTaxTp
            End Get
            Set(ByVal Value As [String])
                Me.objTaxTp = Value
            End Set
        End Property
    End Class
End Namespace
