' Maps the root of a camt.054.001.02 notification to and from XML through XmlSerializer. The
' public double-underscore fields carry the element names and namespace that the serializer reads
' and writes. The XmlIgnore properties give code a view of the same fields that is never null.
' GrpHdr is written first, then the Ntfctn entries.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_054_001_02
    <Serializable(), _
     XmlType(TypeName:="BankToCustomerDebitCreditNotificationV02", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class BankToCustomerDebitCreditNotificationV02

        <XmlElement(Type:=GetType(GroupHeader42), ElementName:="GrpHdr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __GrpHdr As GroupHeader42

        ''' <summary>
        ''' The attribute sits on a collection field, so each item is written as its own Ntfctn
        ''' element directly under the root, with no wrapper element. An empty collection writes
        ''' none.
        ''' </summary>
        <XmlElement(Type:=GetType(AccountNotification2), ElementName:="Ntfctn", IsNullable:=False, _
                Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __NtfctnCollection As AccountNotification2Collection

        <XmlIgnore()> Public Property GrpHdr() As GroupHeader42
            Get
                ' Reading GrpHdr creates an empty header, so after any read the element is written
                ' even if it was never filled. Assigning Nothing omits it only until the next
                ' read.
                If (__GrpHdr Is Nothing) Then __GrpHdr = New GroupHeader42
                Return __GrpHdr
            End Get
            Set(ByVal value As GroupHeader42)
                __GrpHdr = value
            End Set
        End Property

        <XmlIgnore()> Public Property NtfctnCollection() As AccountNotification2Collection
            Get
                If (__NtfctnCollection Is Nothing) Then __NtfctnCollection = New AccountNotification2Collection
                Return __NtfctnCollection
            End Get
            Set(ByVal value As AccountNotification2Collection)
                __NtfctnCollection = value
            End Set
        End Property

    End Class
End Namespace
