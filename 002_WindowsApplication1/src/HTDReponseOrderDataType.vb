' Models HTD response order data as a PartnerInfo element and a UserInfo element in the H003
' namespace, with unmatched children kept in Any. The properties wrap the serialized Obj_ fields,
' and each creates its object on first read. A caller can therefore walk into PartnerInfo or
' UserInfo without a null check.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HTDReponseOrderDataType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HTDReponseOrderDataType
    
    <System.Xml.Serialization.XmlElementAttribute("PartnerInfo", _
        Type:=GetType(PartnerInfoType), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PartnerInfo As PartnerInfoType
    
    <System.Xml.Serialization.XmlElementAttribute("UserInfo", _
        Type:=GetType(UserInfoType), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_UserInfo As UserInfoType
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PartnerInfo() As PartnerInfoType
        Get
            ' If the response had no PartnerInfo, this still returns a fresh PartnerInfoType, and
            ' that empty object is written out on the next serialization.
            If (Me.Obj_PartnerInfo Is Nothing) Then
                Me.Obj_PartnerInfo = New PartnerInfoType
            End If
            Return Me.Obj_PartnerInfo
        End Get
        Set
            Me.Obj_PartnerInfo = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property UserInfo() As UserInfoType
        Get
            ' Assigning Nothing through the setter clears the field, and the next read creates a
            ' new empty UserInfoType.
            If (Me.Obj_UserInfo Is Nothing) Then
                Me.Obj_UserInfo = New UserInfoType
            End If
            Return Me.Obj_UserInfo
        End Get
        Set
            Me.Obj_UserInfo = value
        End Set
    End Property
End Class
