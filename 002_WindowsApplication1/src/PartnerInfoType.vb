' Describes a partner with an address, bank information, a list of accounts and a list of
' authorised orders. The serializer writes the elements in field order: AddressInfo, BankInfo,
' then each AccountInfo and each OrderInfo. Each getter creates an empty object or collection on
' first read and stores it. Reading AddressInfo or BankInfo therefore adds that element, empty, to
' the output.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="PartnerInfoType", Namespace:="http://www.ebics.org/H003")>  _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class PartnerInfoType
    ''' <summary>
    ''' Because IsNullable is false, a field left as Nothing is omitted rather than written as a nil
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(Type:=GetType(AddressInfoType), ElementName:="AddressInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AddressInfo As AddressInfoType

    <System.Xml.Serialization.XmlElement(Type:=GetType(BankInfoType), ElementName:="BankInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_BankInfo As BankInfoType

    ''' <summary>
    ''' Each AccountInfo in the collection becomes a separate AccountInfo element. No wrapper
    ''' element is written even though the field name ends in Collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(Type:=GetType(AccountInfo), ElementName:="AccountInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AccountInfoCollection As AccountInfoCollection

    ''' <summary>
    ''' The element name is OrderInfo, but each item is an AuthOrderInfoType and is written as one
    ''' OrderInfo element.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(Type:=GetType(AuthOrderInfoType), ElementName:="OrderInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderInfoCollection As AuthOrderInfoTypeCollection

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property AddressInfo() As AddressInfoType
        Get
            ' Lazy creation: the first read assigns the field, so the getter never returns
            ' Nothing.
            If (Not (Obj_AddressInfo) Is Nothing) Then
                Return Obj_AddressInfo
            End If
            Obj_AddressInfo = New AddressInfoType
            Return Obj_AddressInfo
        End Get
        Set(ByVal value As AddressInfoType)
            Obj_AddressInfo = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property BankInfo() As BankInfoType
        Get
            If (Not (Obj_BankInfo) Is Nothing) Then
                Return Obj_BankInfo
            End If
            Obj_BankInfo = New BankInfoType
            Return Obj_BankInfo
        End Get
        Set(ByVal value As BankInfoType)
            Obj_BankInfo = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property AccountInfoCollection() As AccountInfoCollection
        Get
            ' Callers can add to the returned collection directly, because the stored instance is
            ' returned rather than a copy.
            If (Not (Obj_AccountInfoCollection) Is Nothing) Then
                Return Obj_AccountInfoCollection
            End If
            Obj_AccountInfoCollection = New AccountInfoCollection
            Return Obj_AccountInfoCollection
        End Get
        Set(ByVal value As AccountInfoCollection)
            Obj_AccountInfoCollection = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrderInfoCollection() As AuthOrderInfoTypeCollection
        Get
            ' Same lazy pattern as the account list; an empty collection adds no OrderInfo
            ' elements.
            If (Not (Obj_OrderInfoCollection) Is Nothing) Then
                Return Obj_OrderInfoCollection
            End If
            Obj_OrderInfoCollection = New AuthOrderInfoTypeCollection
            Return Obj_OrderInfoCollection
        End Get
        Set(ByVal value As AuthOrderInfoTypeCollection)
            Obj_OrderInfoCollection = value
        End Set
    End Property

    Public Sub New()
        MyBase.New
    End Sub
End Class
