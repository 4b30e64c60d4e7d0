' Holds a BICOrBEI string and a list of Othr identifications for XmlSerializer. The public fields
' define the XML, and the properties wrap them. The list property always returns a stored
' collection.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="OrganisationIdentification4", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class OrganisationIdentification4

        <XmlElement(ElementName:="BICOrBEI", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __BICOrBEI As String

        ''' <summary>
        ''' Each GenericOrganisationIdentification1 in the collection becomes a sibling Othr
        ''' element. A Nothing or empty collection writes no Othr at all.
        ''' </summary>
        <XmlElement(Type:=GetType(GenericOrganisationIdentification1), ElementName:="Othr", IsNullable:=False, _
                Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __OthrCollection As GenericOrganisationIdentification1Collection

        <XmlIgnore()> Public Property BICOrBEI() As String
            Get
                ' The string is passed through as is; no format or length check is made.
                Return __BICOrBEI
            End Get
            Set(ByVal value As String)
                __BICOrBEI = value
            End Set
        End Property

        <XmlIgnore()> Public Property OthrCollection() As GenericOrganisationIdentification1Collection
            Get
                ' Lazily creating the list lets callers call Add on OthrCollection straight away.
                ' The new collection is kept in the field, so added items are serialized.
                If (__OthrCollection Is Nothing) Then __OthrCollection = New GenericOrganisationIdentification1Collection
                Return __OthrCollection
            End Get
            Set(ByVal value As GenericOrganisationIdentification1Collection)
                __OthrCollection = value
            End Set
        End Property

    End Class
End Namespace
