' Holds an entry count and an optional amount sum for XML in the camt.053.001.02 namespace. The
' count is text and is present when non-Nothing. The sum is a Decimal, so its presence is tracked
' by objSumSpecified, which the Sum setter turns on and XmlSerializer reads to decide whether to
' write the element.
Namespace camt_053_001_02

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="NumberAndSumOfTransactions1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class NumberAndSumOfTransactions1

        ''' <summary>
        ''' The count is stored as a string and written verbatim; nothing here parses it or checks
        ''' that it is numeric.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("NbOfNtries", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNbOfNtries As [String]

        ''' <summary>
        ''' Decimal cannot be Nothing, so this field is 0 when no sum exists, and presence depends
        ''' on objSumSpecified instead.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Sum", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSum As Decimal
        ''' <summary>
        ''' When False, XmlSerializer leaves out Sum even if objSum is non-zero; when deserializing,
        ''' it becomes True only if a Sum element was read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSumSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property NbOfNtries() As [String]
            Get
                Return Me.objNbOfNtries
            End Get
            Set(ByVal Value As [String])
                Me.objNbOfNtries = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Sum() As Decimal
            Get
                Return Me.objSum
            End Get
            Set(ByVal Value As Decimal)
                Me.objSum = Value
                ' Setting Sum to 0 still writes a Sum element with value 0, because the flag is
                ' raised; a fresh object that was never assigned a sum writes no Sum element at
                ' all. No property lowers the flag again.
                Me.objSumSpecified = True
            End Set
        End Property
    End Class
End Namespace
