' Describes the order data of an HPB response: authentication, encryption and signature public key
' info plus a HostID, with unmatched elements saved in Any. XmlSerializer fills the Obj_ fields
' when a response is read, and the XmlIgnore properties only expose them. Each key-info getter
' substitutes a new empty object when its field is Nothing. After reading a response that lacked
' one of these elements, the getter still returns an object, and that element then appears if the
' instance is serialized again.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HPBResponseOrderDataType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HPBResponseOrderDataType
    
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
    ''' Qualified in the S001 namespace, matching SignaturePubKeyOrderDataType, while its siblings
    ''' use H003.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SignaturePubKeyInfo", _
        Type:=GetType(SignaturePubKeyInfo), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/S001"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_SignaturePubKeyInfo As SignaturePubKeyInfo
    
    <System.Xml.Serialization.XmlElementAttribute("HostID", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_HostID As String
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
        Get
            ' Code that must tell an absent key from an empty one has to test
            ' Obj_AuthenticationPubKeyInfo directly, because this getter never yields Nothing.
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
            ' Creates and stores an empty EncryptionPubKeyInfoType on first read when none was
            ' deserialized.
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
            ' Follows the same lazy pattern; the object created here is the one that later changes
            ' to its members modify.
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
    Public Property HostID() As String
        Get
            ' HostID has no lazy default; Nothing means the element is not written.
            Return Me.Obj_HostID
        End Get
        Set
            Me.Obj_HostID = value
        End Set
    End Property
End Class
