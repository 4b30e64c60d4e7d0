''' <summary>
''' Maps an EBICS H003 element holding an order-party text and a nested account block for
''' XmlSerializer. The serializer reads and writes only the public Obj_ fields. The same-named
''' properties are marked XmlIgnore and only wrap those fields for code. Reading AccountInfo while
''' its field is Nothing creates an empty FirstOrderInfoAccountInfo, so the next serialization
''' writes an AccountInfo element even if nothing in it was filled.
''' </summary>
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="FirstOrderInfo", [Namespace]:="http://www.ebics.org/H003")> _
Public Class FirstOrderInfo
 <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderPartyInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="normalizedString", [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_OrderPartyInfo As String

 <System.Xml.Serialization.XmlElementAttribute(GetType(FirstOrderInfoAccountInfo), ElementName:="AccountInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public Obj_AccountInfo As FirstOrderInfoAccountInfo

 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property OrderPartyInfo() As String
  Get
   Return Me.Obj_OrderPartyInfo
  End Get

  Set(ByVal value As String)
   Me.Obj_OrderPartyInfo = value
  End Set
 End Property

 <System.Xml.Serialization.XmlIgnoreAttribute()> _
 Public Property AccountInfo() As FirstOrderInfoAccountInfo
  Get
   If (Me.Obj_AccountInfo Is Nothing) Then
    Me.Obj_AccountInfo = New FirstOrderInfoAccountInfo()
   End If
   Return Me.Obj_AccountInfo
  End Get

  Set(ByVal value As FirstOrderInfoAccountInfo)
   Me.Obj_AccountInfo = value
  End Set
 End Property

End Class
