' Models a data-transfer response and two helper child types for XmlSerializer in the H003
' namespace. DataTransferResponseType holds an optional encryption-info child, a SignatureData
' string, an OrderData child that carries its text content and arbitrary attributes as-is, and an
' Any list for unrecognized elements. Serialization runs over the public Obj_ fields. The
' XmlIgnore properties wrap those fields, create child objects on first read, and raise the
' Specified flag when authenticate is assigned.
Imports System.Xml.Serialization


<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataTransferResponseType", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class DataTransferResponseType
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferResponseTypeDataEncryptionInfo), ElementName:="DataEncryptionInfo", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_DataEncryptionInfo As DataTransferResponseTypeDataEncryptionInfo
    
    ''' <summary>
    ''' This is a plain String with IsNullable false, so a Nothing value makes the serializer leave
    ''' the SignatureData element out rather than write an empty or nil element.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(ElementName:="SignatureData", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_SignatureData As String
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferResponseTypeOrderData), ElementName:="OrderData", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_OrderData As DataTransferResponseTypeOrderData
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property DataEncryptionInfo() As DataTransferResponseTypeDataEncryptionInfo
        Get
            ' Reading this property on a freshly built response creates an empty
            ' DataEncryptionInfo, which is then serialized. Compare Obj_DataEncryptionInfo with
            ' Nothing to test for presence without that side effect.
            If (Obj_DataEncryptionInfo Is Nothing) Then
                Obj_DataEncryptionInfo = New DataTransferResponseTypeDataEncryptionInfo
            End If
            Return Obj_DataEncryptionInfo
        End Get
        Set(ByVal value As DataTransferResponseTypeDataEncryptionInfo)
            Obj_DataEncryptionInfo = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property SignatureData() As String
        Get
            Return Obj_SignatureData
        End Get
        Set(ByVal value As String)
            Obj_SignatureData = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrderData() As DataTransferResponseTypeOrderData
        Get
            If (Obj_OrderData Is Nothing) Then
                Obj_OrderData = New DataTransferResponseTypeOrderData
            End If
            Return Obj_OrderData
        End Get
        Set(ByVal value As DataTransferResponseTypeOrderData)
            Obj_OrderData = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

''' <summary>
''' Extends the base encryption-info type with an optional authenticate attribute; its other members
''' come from DataEncryptionInfoType.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataTransferResponseTypeDataEncryptionInfo", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class DataTransferResponseTypeDataEncryptionInfo
    Inherits DataEncryptionInfoType
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_authenticate As Boolean
    
    ''' <summary>
    ''' The serializer pairs this flag with Obj_authenticate because its name is that field's name
    ''' plus Specified. It writes authenticate only while the flag is True, and it sets the flag on
    ''' read when the attribute is present. Assigning Obj_authenticate directly leaves the flag
    ''' False, so the value is dropped.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Obj_authenticateSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property authenticate() As Boolean
        Get
            Return Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Obj_authenticate = value
            ' Raising the flag here means that assigning False through the property still emits
            ' authenticate="false".
            Obj_authenticateSpecified = true
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataTransferResponseTypeOrderData", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class DataTransferResponseTypeOrderData
    
    ''' <summary>
    ''' Attributes on the OrderData element that no member declares are gathered here and
    ''' re-emitted, which keeps them across a round trip.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public AnyAttr() As System.Xml.XmlAttribute
    
    ''' <summary>
    ''' XmlText places this string in the element's character content instead of in a child element.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlTextAttribute(DataType:="string")>  _
    Public Obj_Value As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Value() As String
        Get
            Return Obj_Value
        End Get
        Set(ByVal value As String)
            Obj_Value = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class
