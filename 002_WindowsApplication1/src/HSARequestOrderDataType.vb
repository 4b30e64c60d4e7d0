''' <summary>
''' Carries public-key information for authentication and for encryption, together with partner and
''' user identifiers, as an H003 element handled by XmlSerializer through the public Obj_ fields.
''' The properties are excluded from serialization and only wrap those fields. The two key-info
''' getters create an empty object on first read, so nested values can be set without allocating
''' first. Any() keeps child elements the named fields do not match, so they survive a
''' read-then-write round trip.
''' </summary>
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="HSARequestOrderDataType", [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HSARequestOrderDataType
 <System.Xml.Serialization.XmlElementAttribute(GetType(AuthenticationPubKeyInfoType), ElementName:="AuthenticationPubKeyInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType

 <System.Xml.Serialization.XmlElementAttribute(GetType(EncryptionPubKeyInfoType), ElementName:="EncryptionPubKeyInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_EncryptionPubKeyInfo As EncryptionPubKeyInfoType

 ''' <summary>
 ''' A Nothing string here is left out of the output, because IsNullable is False, rather than
 ''' written as an empty or nil element.
 ''' </summary>
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="PartnerID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_PartnerID As String

 <System.Xml.Serialization.XmlElementAttribute(ElementName:="UserID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_UserID As String

 ''' <summary>
 ''' On deserialization, child elements not matched by the named fields land in this array. On
 ''' serialization, its contents are written back unchanged.
 ''' </summary>
 <System.Xml.Serialization.XmlAnyElementAttribute()> _
 Public Any() As System.Xml.XmlElement

 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
  Get
   ' Merely reading this property on a new instance makes an AuthenticationPubKeyInfo element
   ' appear in the next serialized output, since the serializer sees a non-Nothing field.
   If (Me.Obj_AuthenticationPubKeyInfo Is Nothing) Then
    Me.Obj_AuthenticationPubKeyInfo = New AuthenticationPubKeyInfoType()
   End If
   Return Me.Obj_AuthenticationPubKeyInfo
  End Get

  Set(ByVal value As AuthenticationPubKeyInfoType)
   Me.Obj_AuthenticationPubKeyInfo = value
  End Set
 End Property


 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
  Get
   If (Me.Obj_EncryptionPubKeyInfo Is Nothing) Then
    Me.Obj_EncryptionPubKeyInfo = New EncryptionPubKeyInfoType()
   End If
   Return Me.Obj_EncryptionPubKeyInfo
  End Get

  Set(ByVal value As EncryptionPubKeyInfoType)
   Me.Obj_EncryptionPubKeyInfo = value
  End Set
 End Property


 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property PartnerID() As String
  Get
   Return Me.Obj_PartnerID
  End Get

  Set(ByVal value As String)
   Me.Obj_PartnerID = value
  End Set
 End Property

 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property UserID() As String
  Get
   Return Me.Obj_UserID
  End Get

  Set(ByVal value As String)
   Me.Obj_UserID = value
  End Set
 End Property
End Class
