' Holds the order details of a request as the XML type UnsignedReqOrderDetailsType: an order type,
' an order ID and an order attribute. The serializer works on the fields. OrderType and OrderID
' are omitted while they are Nothing. OrderAttribute is written only when its Specified flag is
' set, and only its property setter or reading the element from XML sets that flag. No member is
' created lazily.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="UnsignedReqOrderDetailsType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>  _
Public Class UnsignedReqOrderDetailsType
    ''' <summary>
    ''' Mapped to OrderTType; stays Nothing until assigned, and the element is then omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(Type:=GetType(OrderTType), ElementName:="OrderType", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderType As OrderTType

    ''' <summary>
    ''' Token DataType: the serializer writes the string as given.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="OrderID", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="token", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderID As String

    <System.Xml.Serialization.XmlElement(ElementName:="OrderAttribute", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderAttribute As OrderAttributeType

    ''' <summary>
    ''' The OrderAttribute element is written only while this is True; assigning Obj_OrderAttribute
    ''' directly leaves it False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderAttributeSpecified As Boolean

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

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrderAttribute() As OrderAttributeType
        Get
            Return Obj_OrderAttribute
        End Get
        Set(ByVal value As OrderAttributeType)
            Obj_OrderAttribute = value
            ' Raising the flag here means any value set through the property is serialized,
            ' including the type's default.
            Obj_OrderAttributeSpecified = true
        End Set
    End Property

    Public Sub New()
        MyBase.New
    End Sub
End Class
