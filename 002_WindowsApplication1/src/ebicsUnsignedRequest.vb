' Defines the ebicsUnsignedRequest root element, with its own header and body types, for
' XmlSerializer in the H003 namespace. The root carries Version and Revision attributes and header
' and body children. The header adds an authenticate attribute over static and mutable parts, and
' the body wraps a DataTransfer element that holds signature data and order data. Only the public
' Obj_ fields are serialized. Because the properties create missing children on first read, a
' whole request can be filled through chained access such as req.body.DataTransfer.OrderData.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel



''' <summary>
''' Unlike ebicsNoPubKeyDigestsRequest, this root has no AuthSignature child, only header and body.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="ebicsUnsignedRequest", [Namespace]:="http://www.ebics.org/H003", IsNullable:=false)>  _
Public Class ebicsUnsignedRequest
    
    ''' <summary>
    ''' Version is omitted from the output while it is Nothing, since no default is set.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Version", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_Version As String
    
    ''' <summary>
    ''' Revision is kept as a string despite the positiveInteger mapping, and the constructor seeds
    ''' it with "1".
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Revision", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="positiveInteger", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_Revision As String
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsUnsignedRequestheader), ElementName:="header", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_header As ebicsUnsignedRequestheader
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsUnsignedRequestbody), ElementName:="body", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_body As ebicsUnsignedRequestbody
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Version() As String
        Get
            Return Obj_Version
        End Get
        Set(ByVal value As String)
            Obj_Version = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Revision() As String
        Get
            Return Obj_Revision
        End Get
        Set(ByVal value As String)
            Obj_Revision = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property header() As ebicsUnsignedRequestheader
        Get
            ' Lazy creation makes the header element appear in the output as soon as it is read,
            ' even if nothing inside it is set.
            If (Obj_header Is Nothing) Then
                Obj_header = New ebicsUnsignedRequestheader
            End If
            Return Obj_header
        End Get
        Set(ByVal value As ebicsUnsignedRequestheader)
            Obj_header = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property body() As ebicsUnsignedRequestbody
        Get
            ' The body getter follows the same rule, which gives the chain down to DataTransfer a
            ' non-Nothing object at each step.
            If (Obj_body Is Nothing) Then
                Obj_body = New ebicsUnsignedRequestbody
            End If
            Return Obj_body
        End Get
        Set(ByVal value As ebicsUnsignedRequestbody)
            Obj_body = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
        ' XmlSerializer calls this constructor before reading attributes. A document without
        ' Revision therefore deserializes with "1", and one with Revision overwrites it.
        Obj_Revision = "1"
    End Sub

End Class

''' <summary>
''' Mirrors the no-pub-key header, but types its static part as UnsignedRequestStaticHeaderType.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ebicsUnsignedRequestheader", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class ebicsUnsignedRequestheader
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_authenticate As Boolean
    
    ''' <summary>
    ''' Paired by name with Obj_authenticate: the authenticate attribute is written only while this
    ''' flag is True, and reading a document that has the attribute sets it.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Obj_authenticateSpecified As Boolean
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(UnsignedRequestStaticHeaderType), ElementName:="static", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_static As UnsignedRequestStaticHeaderType
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(EmptyMutableHeaderType), ElementName:="mutable", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_mutable As EmptyMutableHeaderType
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property authenticate() As Boolean
        Get
            Return Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Obj_authenticate = value
            ' Assigning through the property sets the flag, so authenticate="false" is written
            ' when False is assigned explicitly.
            Obj_authenticateSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Bracketed because Static is a Visual Basic keyword; the element name comes from the field's
    ''' XmlElement attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property [static]() As UnsignedRequestStaticHeaderType
        Get
            If (Obj_static Is Nothing) Then
                Obj_static = New UnsignedRequestStaticHeaderType
            End If
            Return Obj_static
        End Get
        Set(ByVal value As UnsignedRequestStaticHeaderType)
            Obj_static = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property mutable() As EmptyMutableHeaderType
        Get
            ' The first read creates an empty mutable part, which is then serialized as an empty
            ' element.
            If (Obj_mutable Is Nothing) Then
                Obj_mutable = New EmptyMutableHeaderType
            End If
            Return Obj_mutable
        End Get
        Set(ByVal value As EmptyMutableHeaderType)
            Obj_mutable = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

''' <summary>
''' Wraps the DataTransfer element, whose SignatureData and OrderData children are defined by the
''' DataTransfer class.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ebicsUnsignedRequestbody", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class ebicsUnsignedRequestbody
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransfer), ElementName:="DataTransfer", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_DataTransfer As DataTransfer
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property DataTransfer() As DataTransfer
        Get
            ' Reading DataTransfer allocates it, and reading its own properties then allocates
            ' SignatureData and OrderData, so every element along a read path gets written.
            If (Obj_DataTransfer Is Nothing) Then
                Obj_DataTransfer = New DataTransfer
            End If
            Return Obj_DataTransfer
        End Get
        Set(ByVal value As DataTransfer)
            Obj_DataTransfer = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class
