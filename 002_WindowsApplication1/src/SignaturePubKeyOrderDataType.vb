' Carries signature public key order data entirely in the S001 namespace: a SignaturePubKeyInfo
' element, PartnerID and UserID tokens, and any unmatched elements in Any. Its PartnerID and
' UserID are S001-qualified, unlike the H003 fields of the same names in HCSRequestOrderDataType,
' so identical property names map to different XML names here. The SignaturePubKeyInfo getter
' creates its object on first read; the ID getters do not.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="SignaturePubKeyOrderDataType", Namespace:="http://www.ebics.org/S001"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class SignaturePubKeyOrderDataType
    
    <System.Xml.Serialization.XmlElementAttribute("SignaturePubKeyInfo", _
        Type:=GetType(SignaturePubKeyInfo), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/S001"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_SignaturePubKeyInfo As SignaturePubKeyInfo
    
    ''' <summary>
    ''' On reading, a PartnerID element in the H003 namespace would not bind to this field and would
    ''' end up in Any instead.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PartnerID", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/S001"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PartnerID As String
    
    <System.Xml.Serialization.XmlElementAttribute("UserID", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/S001"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_UserID As String
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SignaturePubKeyInfo() As SignaturePubKeyInfo
        Get
            ' The first read stores a new SignaturePubKeyInfo, so the element is serialized from
            ' then on even if nothing in it is filled.
            If (Me.Obj_SignaturePubKeyInfo Is Nothing) Then
                Me.Obj_SignaturePubKeyInfo = New SignaturePubKeyInfo
            End If
            Return Me.Obj_SignaturePubKeyInfo
        End Get
        Set
            Me.Obj_SignaturePubKeyInfo = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PartnerID() As String
        Get
            Return Me.Obj_PartnerID
        End Get
        Set
            Me.Obj_PartnerID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property UserID() As String
        Get
            Return Me.Obj_UserID
        End Get
        Set
            Me.Obj_UserID = value
        End Set
    End Property
End Class
