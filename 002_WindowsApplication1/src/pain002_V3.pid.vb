' Models a PersonIdentification5 with an optional DateAndPlaceOfBirth and a list of
' GenericPersonIdentification1 entries, for XmlSerializer. The public fields carry the element
' mapping. The XmlIgnore properties create the nested object or list on first read, so callers can
' fill them without null checks.
Imports System.Xml.Serialization
<System.Serializable()> _
<System.Xml.Serialization.XmlType(TypeName:="PersonIdentification5", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class PersonIdentification5
    <System.Xml.Serialization.XmlElement("DtAndPlcOfBirth", GetType(DateAndPlaceOfBirth), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __DtAndPlcOfBirth As DateAndPlaceOfBirth

    ''' <summary>
    ''' Each item in the collection is written as its own Othr element of type
    ''' GenericPersonIdentification1, directly inside this element, with no wrapper around the list.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("Othr", GetType(GenericPersonIdentification1), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __OthrCollection As GenericPersonIdentification1Collection

    ''' <summary>
    ''' Once read, the on-demand object is non-null and is written as a DtAndPlcOfBirth element even
    ''' if left empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property DtAndPlcOfBirth() As DateAndPlaceOfBirth
        Get
            If Me.__DtAndPlcOfBirth Is Nothing Then
                Me.__DtAndPlcOfBirth = New DateAndPlaceOfBirth()
            End If
            Return Me.__DtAndPlcOfBirth
        End Get
        Set(ByVal Value As DateAndPlaceOfBirth)
            Me.__DtAndPlcOfBirth = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty collection created here writes no Othr elements, so reading this property does not
    ''' change the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property OthrCollection() As GenericPersonIdentification1Collection
        Get
            If Me.__OthrCollection Is Nothing Then
                Me.__OthrCollection = New GenericPersonIdentification1Collection()
            End If
            Return Me.__OthrCollection
        End Get
        Set(ByVal Value As GenericPersonIdentification1Collection)
            Me.__OthrCollection = Value
        End Set
    End Property

End Class
