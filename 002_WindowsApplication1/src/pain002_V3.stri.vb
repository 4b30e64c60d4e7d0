' Holds a RemittanceInformation5 as two lists: Ustrd strings and StructuredRemittanceInformation7
' records. Both are mapped for XmlSerializer through the public fields. The XmlIgnore properties
' create an empty list on first read, so items can be added directly.
Imports System.Xml.Serialization
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="RemittanceInformation5", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class RemittanceInformation5
    ''' <summary>
    ''' Each string in the list becomes one Ustrd element. Type names String as the item type, and
    ''' the items are written flat, without a surrounding element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Ustrd", Type:=GetType(String), DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __UstrdCollection As UstrdCollection
    ''' <summary>
    ''' Each StructuredRemittanceInformation7 item becomes one Strd element, written flat in the
    ''' same way.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Strd", Type:=GetType(StructuredRemittanceInformation7), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __StrdCollection As StructuredRemittanceInformation7Collection

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
     Public Property UstrdCollection() As UstrdCollection
        Get
            If Me.__UstrdCollection Is Nothing Then
                Me.__UstrdCollection = New UstrdCollection()
            End If
            Return Me.__UstrdCollection
        End Get
        Set(ByVal Value As UstrdCollection)
            Me.__UstrdCollection = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty list left by this getter emits no Strd elements, so reading it does not change the
    ''' output; assigning Nothing has the same effect.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property StrdCollection() As StructuredRemittanceInformation7Collection
        Get
            If Me.__StrdCollection Is Nothing Then
                Me.__StrdCollection = New StructuredRemittanceInformation7Collection()
            End If
            Return Me.__StrdCollection
        End Get
        Set(ByVal Value As StructuredRemittanceInformation7Collection)
            Me.__StrdCollection = Value
        End Set
    End Property
End Class
