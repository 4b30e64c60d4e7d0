' Holds a return reason as either a code or a proprietary text, each a string element in the
' camt.053.001.02 namespace. XmlSerializer writes whichever fields are non-Nothing. Nothing in the
' class makes the two exclusive: setting one does not clear the other, so both are written if both
' hold values.
Namespace camt_053_001_02

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReturnReason5Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReturnReason5Choice

        ''' <summary>
        ''' A Nothing code leaves out Cd; an empty string still writes an empty Cd element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Cd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As [String]

        ''' <summary>
        ''' Prtry is independent of Cd here, so switching from a code to a proprietary reason
        ''' requires setting objCd to Nothing as well.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Prtry", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As [String]

        ''' <summary>
        ''' The properties are XmlIgnore wrappers with no defaults or side effects, so reading them
        ''' never changes the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Cd() As [String]
            Get
                Return Me.objCd
            End Get
            Set(ByVal Value As [String])
                Me.objCd = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Prtry() As [String]
            Get
                Return Me.objPrtry
            End Get
            Set(ByVal Value As [String])
                Me.objPrtry = Value
            End Set
        End Property
    End Class
End Namespace
