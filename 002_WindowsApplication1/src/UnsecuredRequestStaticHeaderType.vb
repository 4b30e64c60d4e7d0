' Builds the static header of an unsecured request from HostID, PartnerID, UserID, SystemID, a
' Product element, OrderDetails and a SecurityMedium string, all H003-qualified, with unmatched
' elements in Any. The class is EditorBrowsable Always while its Obj_ fields are Advanced, so
' editors that honour the attribute can show the class and hide the raw fields. The string
' properties are direct wrappers, while Product and OrderDetails create their objects on first
' read. Whatever the getters create is written out, because the serializer looks only at the Obj_
' fields.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="UnsecuredRequestStaticHeaderType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Always)>  _
Public Class UnsecuredRequestStaticHeaderType
    
    <System.Xml.Serialization.XmlElementAttribute("HostID", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_HostID As String
    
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
    
    <System.Xml.Serialization.XmlElementAttribute("SystemID", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_SystemID As String
    
    ''' <summary>
    ''' Product is the only element here declared with IsNullable True. A Nothing field is written
    ''' as an empty Product element marked xsi:nil rather than left out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Product", _
        Type:=GetType(ProductElementType), _
        IsNullable:=true, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Product As ProductElementType
    
    ''' <summary>
    ''' IsNullable False means a Nothing value produces no OrderDetails element at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrderDetails", _
        Type:=GetType(UnsecuredReqOrderDetailsType), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderDetails As UnsecuredReqOrderDetailsType
    
    ''' <summary>
    ''' SecurityMedium uses DataType string rather than token, so it maps to xs:string, unlike the
    ''' ID fields above.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SecurityMedium", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_SecurityMedium As String
    
    ''' <summary>
    ''' Header elements not matched above are held here and re-emitted on serialization.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property HostID() As String
        Get
            Return Me.Obj_HostID
        End Get
        Set
            Me.Obj_HostID = value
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
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SystemID() As String
        Get
            ' SystemID has no lazy default, so a Nothing value leaves the element out.
            Return Me.Obj_SystemID
        End Get
        Set
            Me.Obj_SystemID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Product() As ProductElementType
        Get
            ' This getter fills Obj_Product on first read, so the xsi:nil form only appears while
            ' the field is Nothing. That happens, for example, after assigning Nothing through the
            ' setter without reading the property again.
            If (Me.Obj_Product Is Nothing) Then
                Me.Obj_Product = New ProductElementType
            End If
            Return Me.Obj_Product
        End Get
        Set
            Me.Obj_Product = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrderDetails() As UnsecuredReqOrderDetailsType
        Get
            ' The first read stores a new UnsecuredReqOrderDetailsType so a caller can set its
            ' members directly, and that created object is the one serialized.
            If (Me.Obj_OrderDetails Is Nothing) Then
                Me.Obj_OrderDetails = New UnsecuredReqOrderDetailsType
            End If
            Return Me.Obj_OrderDetails
        End Get
        Set
            Me.Obj_OrderDetails = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SecurityMedium() As String
        Get
            ' Returns the stored string unchanged; Nothing leaves SecurityMedium out of the
            ' output.
            Return Me.Obj_SecurityMedium
        End Get
        Set
            Me.Obj_SecurityMedium = value
        End Set
    End Property
End Class
