' Holds a description string as element text with an optional Type attribute. The Type attribute
' is written only when Obj_TypeSpecified is True, and the Type setter raises that flag. Value has
' no such flag and is a plain wrapper over Obj_Value.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Description", Namespace:="http://www.ebics.org/H003")>  _
Public Class Description
    
    <System.Xml.Serialization.XmlAttributeAttribute("Type", _
        Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Type As Type
    
    ''' <summary>
    ''' This flag is False by default, so a new Description omits the Type attribute until the
    ''' property is set or this flag is set by hand.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TypeSpecified As Boolean
    
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Type() As Type
        Get
            Return Me.Obj_Type
        End Get
        Set
            Me.Obj_Type = value
            Me.Obj_TypeSpecified = True
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Value() As String
        Get
            Return Me.Obj_Value
        End Get
        Set
            Me.Obj_Value = value
        End Set
    End Property
End Class
