' Represents an XML-DSig canonicalization method: the Algorithm URI as an unqualified attribute,
' the element's character content in Obj_Value, and any child elements in Any. Algorithm and Value
' are pass-through properties over the serialized fields, and the serializer ignores the
' properties themselves.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CanonicalizationMethodType", Namespace:="http://www.w3.org/2000/09/xmldsig#"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class CanonicalizationMethodType
    
    <System.Xml.Serialization.XmlAttributeAttribute("Algorithm", _
        Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, _
        DataType:="anyURI", _
        Namespace:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Algorithm As String
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()
    
    ''' <summary>
    ''' Character content of the element lands here, kept apart from the child elements held in Any,
    ''' so an element carrying both is split across the two fields.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Algorithm() As String
        Get
            Return Me.Obj_Algorithm
        End Get
        Set
            Me.Obj_Algorithm = value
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
