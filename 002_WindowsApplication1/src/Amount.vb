' Holds a decimal amount that XmlSerializer writes as element text, with an isCredit flag and a
' Currency token as unqualified attributes. Only the Obj_ fields are serialized, and the XmlIgnore
' properties just wrap them. Setting isCredit or Value through its property also raises the
' matching Specified flag. The serializer checks that flag to decide whether to write the
' attribute or the text, so assigning an Obj_ field directly leaves it out unless its flag is set
' as well.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Amount", Namespace:="http://www.ebics.org/H003")>  _
Public Class Amount
    
    <System.Xml.Serialization.XmlAttributeAttribute("isCredit", _
        Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, _
        DataType:="boolean", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_isCredit As Boolean
    
    ''' <summary>
    ''' The serializer pairs this flag with Obj_isCredit by name. While it is False the isCredit
    ''' attribute is omitted, and on reading it becomes True when the attribute is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_isCreditSpecified As Boolean
    
    <System.Xml.Serialization.XmlAttributeAttribute("Currency", _
        Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Currency As String
    
    <System.Xml.Serialization.XmlTextAttribute(DataType:="decimal"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ValueSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property isCredit() As Boolean
        Get
            Return Me.Obj_isCredit
        End Get
        Set
            Me.Obj_isCredit = value
            Me.Obj_isCreditSpecified = True
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Currency() As String
        Get
            Return Me.Obj_Currency
        End Get
        Set
            ' Currency has no Specified flag; a Nothing value simply produces no attribute.
            Me.Obj_Currency = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Value() As Decimal
        Get
            Return Me.Obj_Value
        End Get
        Set
            Me.Obj_Value = value
            Me.Obj_ValueSpecified = True
        End Set
    End Property
End Class
