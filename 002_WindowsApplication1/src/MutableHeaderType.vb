' Holds a transaction phase, a segment number and any unknown elements for a message header.
' TransactionPhase is written only once it has been set through its property or read from XML,
' which its Specified flag tracks. SegmentNumber is created on the first read of its property.
' That read alone makes the element part of the output.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="MutableHeaderType", Namespace:="http://www.ebics.org/H003")>  _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class MutableHeaderType
    <System.Xml.Serialization.XmlElement(ElementName:="TransactionPhase", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TransactionPhase As TransactionPhaseType

    ''' <summary>
    ''' The serializer omits TransactionPhase while this is False and sets it to True when the
    ''' element is read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TransactionPhaseSpecified As Boolean

    <System.Xml.Serialization.XmlElement(Type:=GetType(SegmentNumber), ElementName:="SegmentNumber", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_SegmentNumber As SegmentNumber

    <System.Xml.Serialization.XmlAnyElement()>  _
    Public [Any] As System.Xml.XmlElement()

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property TransactionPhase() As TransactionPhaseType
        Get
            Return Obj_TransactionPhase
        End Get
        Set(ByVal value As TransactionPhaseType)
            Obj_TransactionPhase = value
            ' The flag is raised so the phase is written even when it equals the type's default
            ' value.
            Obj_TransactionPhaseSpecified = true
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property SegmentNumber() As SegmentNumber
        Get
            ' Reading SegmentNumber, even just to inspect it, leaves a new SegmentNumber in the
            ' field, and that object is then serialized.
            If (Not (Obj_SegmentNumber) Is Nothing) Then
                Return Obj_SegmentNumber
            End If
            Obj_SegmentNumber = New SegmentNumber
            Return Obj_SegmentNumber
        End Get
        Set(ByVal value As SegmentNumber)
            Obj_SegmentNumber = value
        End Set
    End Property

    Public Sub New()
        MyBase.New
    End Sub
End Class
