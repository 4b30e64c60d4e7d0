' Defines the ebicsNoPubKeyDigestsRequest root element, plus the header and body types nested in
' it, for XmlSerializer in the H003 namespace. The root carries Version and Revision attributes
' and header, AuthSignature and body children. The header splits into an authenticate attribute
' with static and mutable parts, and the body holds an X509Data element from the xmldsig
' namespace. A request can be filled by chaining property reads, because each child-typed getter
' creates its object when missing. Serialization itself reads only the public Obj_ fields.
Imports System.Xml.Serialization


''' <summary>
''' XmlRoot fixes the document element's name and namespace, so an XmlSerializer built for this type
''' reads and writes whole request documents.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="ebicsNoPubKeyDigestsRequest", [Namespace]:="http://www.ebics.org/H003", IsNullable:=false)>  _
Public Class ebicsNoPubKeyDigestsRequest
    
    ''' <summary>
    ''' Version has no default, so it is left out of the output until assigned.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Version", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_Version As String
    
    ''' <summary>
    ''' Revision is kept as a string although it is mapped to positiveInteger, and the constructor
    ''' seeds it with "1".
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Revision", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="positiveInteger", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_Revision As String
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(header), ElementName:="header", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_header As header
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AuthSignature), ElementName:="AuthSignature", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_AuthSignature As AuthSignature
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(body), ElementName:="body", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_body As body
    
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
    Public Property header() As header
        Get
            ' Lazy creation lets callers write req.header.authenticate = True on a new request
            ' without building the header first.
            If (Obj_header Is Nothing) Then
                Obj_header = New header
            End If
            Return Obj_header
        End Get
        Set(ByVal value As header)
            Obj_header = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property AuthSignature() As AuthSignature
        Get
            ' As with header, reading AuthSignature creates an empty one that is then serialized.
            ' Compare the field with Nothing to test for presence.
            If (Obj_AuthSignature Is Nothing) Then
                Obj_AuthSignature = New AuthSignature
            End If
            Return Obj_AuthSignature
        End Get
        Set(ByVal value As AuthSignature)
            Obj_AuthSignature = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property body() As body
        Get
            If (Obj_body Is Nothing) Then
                Obj_body = New body
            End If
            Return Obj_body
        End Get
        Set(ByVal value As body)
            Obj_body = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
        ' Deserialization runs this constructor first, so a document without Revision still yields
        ' "1" after reading, while one with Revision overwrites it.
        Obj_Revision = "1"
    End Sub
    
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="header", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class header
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_authenticate As Boolean
    
    ''' <summary>
    ''' The serializer pairs this flag with Obj_authenticate by name. While it is False the
    ''' authenticate attribute is not written, so the default Boolean False alone never appears.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Obj_authenticateSpecified As Boolean
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(NoPubKeyDigestsRequestStaticHeaderType), ElementName:="static", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_static As NoPubKeyDigestsRequestStaticHeaderType
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(EmptyMutableHeaderType), ElementName:="mutable", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_mutable As EmptyMutableHeaderType
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property authenticate() As Boolean
        Get
            Return Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Obj_authenticate = value
            ' Setting the flag makes even False appear as authenticate="false" once it is assigned
            ' through the property.
            Obj_authenticateSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' The brackets are needed because Static is a reserved word in Visual Basic; the XML name
    ''' static comes from the field's attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property [static]() As NoPubKeyDigestsRequestStaticHeaderType
        Get
            If (Obj_static Is Nothing) Then
                Obj_static = New NoPubKeyDigestsRequestStaticHeaderType
            End If
            Return Obj_static
        End Get
        Set(ByVal value As NoPubKeyDigestsRequestStaticHeaderType)
            Obj_static = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property mutable() As EmptyMutableHeaderType
        Get
            ' Reading mutable creates an empty EmptyMutableHeaderType, so an empty mutable element
            ' is written from then on.
            If (Obj_mutable Is Nothing) Then
                Obj_mutable = New EmptyMutableHeaderType
            End If
            Return Obj_mutable
        End Get
        Set(ByVal value As EmptyMutableHeaderType)
            Obj_mutable = value
        End Set
    End Property
    
    ''' <summary>
    ''' This public parameterless constructor is required by XmlSerializer, and it leaves
    ''' authenticate unspecified.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

''' <summary>
''' body carries only the X509Data element, which is placed in the xmldsig namespace rather than
''' H003.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="body", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class body
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(X509Data), ElementName:="X509Data", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
    Public Obj_X509Data As X509Data
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property X509Data() As X509Data
        Get
            ' The same lazy pattern applies here: the first read of X509Data allocates it, and
            ' after that it is serialized.
            If (Obj_X509Data Is Nothing) Then
                Obj_X509Data = New X509Data
            End If
            Return Obj_X509Data
        End Get
        Set(ByVal value As X509Data)
            Obj_X509Data = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class
