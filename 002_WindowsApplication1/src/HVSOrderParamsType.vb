' Describes the parameters that identify an order, for XmlSerializer in the H003 namespace: a
' partner ID, an OrderType child and an order ID, plus Any for unknown elements. The serializer
' works on the public fields. The properties are plain pass-throughs, with no lazy creation and no
' Specified flags, so every value stays at its default until assigned.
Imports System.Xml.Serialization


<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVSOrderParamsType", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class HVSOrderParamsType
    
    ''' <summary>
    ''' The field is mapped as xs:token. Because IsNullable is false, a Nothing value omits the
    ''' element instead of writing nil.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(ElementName:="PartnerID", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_PartnerID As String
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(OrderTType), ElementName:="OrderType", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_OrderType As OrderTType
    
    ''' <summary>
    ''' The order ID follows the same token mapping and the same omit-when-Nothing rule as
    ''' PartnerID.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderID", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_OrderID As String
    
    ''' <summary>
    ''' Keeps any elements beyond the three declared ones, so they survive deserializing and
    ''' serializing again.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property PartnerID() As String
        Get
            Return Obj_PartnerID
        End Get
        Set(ByVal value As String)
            Obj_PartnerID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrderType() As OrderTType
        Get
            Return Obj_OrderType
        End Get
        Set(ByVal value As OrderTType)
            Obj_OrderType = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrderID() As String
        Get
            Return Obj_OrderID
        End Get
        Set(ByVal value As String)
            Obj_OrderID = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class
