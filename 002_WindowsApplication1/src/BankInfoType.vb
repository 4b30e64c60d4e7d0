' Models a bank information element: a HostID token and a repeated Parameter element, both
' qualified in the H003 namespace, plus any unrecognized child elements kept in Any. XmlSerializer
' reads and writes only the Obj_ fields and Any, and the properties are XmlIgnore wrappers over
' them.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankInfoType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class BankInfoType
    
    <System.Xml.Serialization.XmlElementAttribute("HostID", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_HostID As String
    
    <System.Xml.Serialization.XmlElementAttribute("Parameter", _
        Type:=GetType(Parameter), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ParameterCollection As ParameterCollection
    
    ''' <summary>
    ''' Unknown child elements are captured here on deserialization and written back on
    ''' serialization, so they survive a round trip.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property HostID() As String
        Get
            Return Me.Obj_HostID
        End Get
        Set
            Me.Obj_HostID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ParameterCollection() As ParameterCollection
        Get
            ' ParameterCollection never returns Nothing. The first read creates an empty
            ' collection and stores it, so later additions land in the serialized field.
            If (Me.Obj_ParameterCollection Is Nothing) Then
                Me.Obj_ParameterCollection = New ParameterCollection
            End If
            Return Me.Obj_ParameterCollection
        End Get
        Set
            Me.Obj_ParameterCollection = value
        End Set
    End Property
End Class
