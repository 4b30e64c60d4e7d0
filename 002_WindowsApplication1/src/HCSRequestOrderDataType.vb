' Carries the order data of an HCS request: authentication, encryption and signature public key
' info, PartnerID and UserID tokens, and extra elements kept in Any. The signature key element
' comes from the S001 namespace while every other element is in H003, so a serialized instance
' mixes both namespaces. The three key-info properties create their objects on first read, whereas
' the ID properties return whatever string is stored, Nothing included. Every element is declared
' with IsNullable False, so a Nothing field is simply left out of the output.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HCSRequestOrderDataType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HCSRequestOrderDataType
    
    <System.Xml.Serialization.XmlElementAttribute("AuthenticationPubKeyInfo", _
        Type:=GetType(AuthenticationPubKeyInfoType), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType
    
    <System.Xml.Serialization.XmlElementAttribute("EncryptionPubKeyInfo", _
        Type:=GetType(EncryptionPubKeyInfoType), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_EncryptionPubKeyInfo As EncryptionPubKeyInfoType
    
    ''' <summary>
    ''' This element is qualified with the S001 namespace, unlike its siblings. Changing that alters
    ''' the element's qualified name, and reading would no longer bind it to this field.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SignaturePubKeyInfo", _
        Type:=GetType(SignaturePubKeyInfo), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/S001"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_SignaturePubKeyInfo As SignaturePubKeyInfo
    
    <System.Xml.Serialization.XmlElementAttribute("PartnerID", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PartnerID As String
    
    <System.Xml.Serialization.XmlElementAttribute("UserID", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_UserID As String
    
    ''' <summary>
    ''' Collects child elements that match none of the fields above, preserving them when an
    ''' instance is read and written back.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
        Get
            ' A first read replaces Nothing with a new empty AuthenticationPubKeyInfoType and
            ' keeps it. Merely inspecting this property therefore makes the element appear when
            ' serialized.
            If (Me.Obj_AuthenticationPubKeyInfo Is Nothing) Then
                Me.Obj_AuthenticationPubKeyInfo = New AuthenticationPubKeyInfoType
            End If
            Return Me.Obj_AuthenticationPubKeyInfo
        End Get
        Set
            Me.Obj_AuthenticationPubKeyInfo = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
        Get
            ' Uses the same lazy creation as the authentication key, so callers can fill in fields
            ' without constructing the object first.
            If (Me.Obj_EncryptionPubKeyInfo Is Nothing) Then
                Me.Obj_EncryptionPubKeyInfo = New EncryptionPubKeyInfoType
            End If
            Return Me.Obj_EncryptionPubKeyInfo
        End Get
        Set
            Me.Obj_EncryptionPubKeyInfo = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SignaturePubKeyInfo() As SignaturePubKeyInfo
        Get
            ' Lazily created like the other key infos; the new SignaturePubKeyInfo serializes
            ' under the S001 name.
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
            ' PartnerID is not lazily created: an unset value stays Nothing and the element is
            ' omitted.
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
