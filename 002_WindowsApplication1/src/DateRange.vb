' Holds the start and end of a date range, each written as a date element only when its Specified
' flag is set. The setters of Start and End and of their Utc variants all raise the matching flag.
' The constructor fills both fields with the current time without raising either flag, so a fresh
' instance serializes with neither element. The Utc properties convert between UTC and the local
' time held in the fields.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="DateRange", Namespace:="http://www.ebics.org/H003")>  _
Public Class DateRange
    ''' <summary>
    ''' The date DataType writes only the calendar date, so any time of day stored here is lost on
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="Start", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="date", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Start As System.DateTime

    ''' <summary>
    ''' Stays False until Start or StartUtc is set, or until a Start element is read, which keeps
    ''' the constructor's default out of the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_StartSpecified As Boolean

    <System.Xml.Serialization.XmlElement(ElementName:="End", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="date", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_End As System.DateTime

    <System.Xml.Serialization.XmlIgnore(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_EndSpecified As Boolean

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Start() As System.DateTime
        Get
            Return Obj_Start
        End Get
        Set(ByVal value As System.DateTime)
            Obj_Start = value
            Obj_StartSpecified = true
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property StartUtc() As System.DateTime
        Get
            ' Converts on each read and caches nothing.
            Return Obj_Start.ToUniversalTime
        End Get
        Set(ByVal value As System.DateTime)
            ' The value is stored as local time, so the written date can shift. For example, in a
            ' UTC+2 zone a UTC value of 23:00 becomes 01:00 local on the next day, and Start is
            ' written as that next day.
            Obj_Start = value.ToLocalTime
            Obj_StartSpecified = true
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property [End]() As System.DateTime
        Get
            Return Obj_End
        End Get
        Set(ByVal value As System.DateTime)
            Obj_End = value
            Obj_EndSpecified = true
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property EndUtc() As System.DateTime
        Get
            Return Obj_End.ToUniversalTime
        End Get
        Set(ByVal value As System.DateTime)
            Obj_End = value.ToLocalTime
            Obj_EndSpecified = true
        End Set
    End Property

    Public Sub New()
        MyBase.New
        ' Both fields hold Now, so a read before any set returns the current time. The Specified
        ' flags stay False, so neither element is serialized until it is set through a property.
        Obj_Start = Now
        Obj_End = Now
    End Sub
End Class
