' Represents the order data of an HKD response: one PartnerInfo element, then any number of
' UserInfo elements, then unknown elements kept in Any. Both getters create an empty object on
' first read and store it in the field. As a result, reading either property on an instance that
' is about to be serialized makes that element appear, empty, in the output.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="HKDResponseOrderDataType", Namespace:="http://www.ebics.org/H003")>  _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HKDResponseOrderDataType
    <System.Xml.Serialization.XmlElement(Type:=GetType(PartnerInfoType), ElementName:="PartnerInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PartnerInfo As PartnerInfoType

    ''' <summary>
    ''' Each item in the collection is written as its own UserInfo element directly under this
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(Type:=GetType(UserInfoType), ElementName:="UserInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_UserInfoCollection As UserInfoTypeCollection

    <System.Xml.Serialization.XmlAnyElement()>  _
    Public [Any] As System.Xml.XmlElement()

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property PartnerInfo() As PartnerInfoType
        Get
            ' Lazy creation means the result is never Nothing, but the read itself assigns the
            ' field and changes what is serialized.
            If (Not (Obj_PartnerInfo) Is Nothing) Then
                Return Obj_PartnerInfo
            End If
            Obj_PartnerInfo = New PartnerInfoType
            Return Obj_PartnerInfo
        End Get
        Set(ByVal value As PartnerInfoType)
            Obj_PartnerInfo = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property UserInfoCollection() As UserInfoTypeCollection
        Get
            ' Same lazy pattern; the new empty collection writes no UserInfo children until items
            ' are added.
            If (Not (Obj_UserInfoCollection) Is Nothing) Then
                Return Obj_UserInfoCollection
            End If
            Obj_UserInfoCollection = New UserInfoTypeCollection
            Return Obj_UserInfoCollection
        End Get
        Set(ByVal value As UserInfoTypeCollection)
            Obj_UserInfoCollection = value
        End Set
    End Property

    Public Sub New()
        MyBase.New
    End Sub
End Class
