' Maps the XML-Signature RetrievalMethod element. URI and Type travel as unqualified anyURI
' attributes, and Transforms travels as a qualified child element. The serializer uses the public
' fields, and the properties wrap them, building Transforms on first read.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel



<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="RetrievalMethodType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
Public Class RetrievalMethodType
    
    ''' <summary>
    ''' A Nothing URI or Type string makes the serializer drop that attribute.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="URI", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI")> _
    Public Obj_URI As String

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Type", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI")> _
    Public Obj_Type As String

    ''' <summary>
    ''' The Transforms child sits in the xmldsig namespace and is omitted while the field is
    ''' Nothing.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Transforms), ElementName:="Transforms", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
    Public Obj_Transforms As Transforms

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property URI() As String
        Get
            Return Obj_URI
        End Get
        Set(ByVal value As String)
            Obj_URI = value
        End Set
    End Property


    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Type() As String
        Get
            Return Obj_Type
        End Get
        Set(ByVal value As String)
            Obj_Type = value
        End Set
    End Property


    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Transforms() As Transforms
        Get
            ' Reading Transforms to inspect it creates an empty instance, which will then be
            ' written as an element. Check Obj_Transforms for presence instead.
            If (Obj_Transforms Is Nothing) Then
                Obj_Transforms = New Transforms
            End If
            Return Obj_Transforms
        End Get
        Set(ByVal value As Transforms)
            Obj_Transforms = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor to create instances when reading.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

End Class
