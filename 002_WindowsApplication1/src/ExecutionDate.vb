' Wraps a date written as xs:date element text. Both setters raise a Specified flag, so the value
' is emitted once it has been assigned.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ExecutionDate", Namespace:="http://www.ebics.org/H003")>  _
Public Class ExecutionDate
    
    <System.Xml.Serialization.XmlTextAttribute(DataType:="date"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As Date
    
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ValueSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Value() As Date
        Get
            Return Me.Obj_Value
        End Get
        Set
            Me.Obj_Value = value
            Me.Obj_ValueSpecified = True
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValueUtc() As Date
        Get
            ' Converts the stored value to UTC. Only the date part is serialized, so a round trip
            ' through ValueUtc can change the written day when the local offset moves the time
            ' across midnight.
            Return Me.Obj_Value.ToUniversalTime()
        End Get
        Set
            Me.Obj_Value = value.ToLocalTime()
            Me.Obj_ValueSpecified = True
        End Set
    End Property
End Class
