' Groups an optional Btch block with any number of TxDtls transactions for XmlSerializer. The
' public fields carry the mapping. The properties create an empty object or collection on first
' read, so callers can add to them without a null check.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02

    <Serializable(), _
     XmlType(TypeName:="EntryDetails1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class EntryDetails1

        <XmlElement(Type:=GetType(BatchInformation2), ElementName:="Btch", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Btch As BatchInformation2

        ''' <summary>
        ''' Every EntryTransaction2 in this collection is written as a separate TxDtls element at
        ''' this level. On reading, each TxDtls element found is added to the collection.
        ''' </summary>
        <XmlElement(Type:=GetType(EntryTransaction2), ElementName:="TxDtls", IsNullable:=False, _
                Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TxDtlsCollection As EntryTransaction2Collection

        <XmlIgnore()> Public Property Btch() As BatchInformation2
            Get
                ' A read of Btch alone is enough to make an empty Btch element appear when the
                ' object is serialized.
                If (__Btch Is Nothing) Then __Btch = New BatchInformation2
                Return __Btch
            End Get
            Set(ByVal value As BatchInformation2)
                __Btch = value
            End Set
        End Property

        <XmlIgnore()> Public Property TxDtlsCollection() As EntryTransaction2Collection
            Get
                ' The created collection is stored in the field, so items added through the
                ' returned reference are the ones serialized.
                If (__TxDtlsCollection Is Nothing) Then __TxDtlsCollection = New EntryTransaction2Collection
                Return __TxDtlsCollection
            End Get
            Set(ByVal value As EntryTransaction2Collection)
                __TxDtlsCollection = value
            End Set
        End Property

    End Class
End Namespace
