' Mutable part of a message header in the H003 namespace, unlike the H002 types in EBICS_BTF.vb.
' The serializer reads and writes the Obj_ fields, while the two properties are ignored by it and
' give callers access.
Imports System.Xml.Serialization

Namespace ebics_request_simplifie
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="MutableHeaderType", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class MutableHeaderType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="TransactionPhase", IsNullable:=False, _
     Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_TransactionPhase As TransactionPhaseType

    ''' <summary>
    ''' TransactionPhase is written only while this is True; the constructor and the property setter
    ''' both set it, so the element is written unless a caller clears the flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_TransactionPhaseSpecified As Boolean

    ''' <summary>
    ''' IsNullable True means a Nothing value is written as a SegmentNumber element with xsi:nil
    ''' rather than left out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(MutableHeaderTypeSegmentNumber), ElementName:="SegmentNumber", IsNullable:=True, _
     Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SegmentNumber As MutableHeaderTypeSegmentNumber

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TransactionPhase() As TransactionPhaseType
        Get
            Return Obj_TransactionPhase
        End Get
        Set(ByVal value As TransactionPhaseType)
            Obj_TransactionPhase = value
            Obj_TransactionPhaseSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SegmentNumber() As MutableHeaderTypeSegmentNumber
        Get
            ' Creates the segment number the first time it is read, so just reading this property
            ' makes the field non-Nothing and serialized as a real element.
            If (Me.Obj_SegmentNumber Is Nothing) Then
                Me.Obj_SegmentNumber = New MutableHeaderTypeSegmentNumber()
            End If
            Return Me.Obj_SegmentNumber
        End Get
        Set(ByVal value As MutableHeaderTypeSegmentNumber)
            Me.Obj_SegmentNumber = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        Me.Obj_TransactionPhaseSpecified = True
    End Sub
End Class

End Namespace
