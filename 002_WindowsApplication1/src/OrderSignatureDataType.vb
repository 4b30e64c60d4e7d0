' Carries one order signature: a version, the signature bytes, partner and user identifiers, and
' certificate data. Unlike the H003 types, its elements sit in the S001 namespace. The exception
' is X509Data, which is written in the W3C XML Signature namespace. No Any field is declared, so
' this class does not keep unknown child elements found on read. Only X509Data is created lazily;
' the other members stay Nothing until assigned.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="OrderSignatureDataType", Namespace:="http://www.ebics.org/S001")>  _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class OrderSignatureDataType
    <System.Xml.Serialization.XmlElement(ElementName:="SignatureVersion", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="token", Namespace:="http://www.ebics.org/S001")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_SignatureVersion As String

    ''' <summary>
    ''' The base64Binary DataType writes the bytes as base64 text and decodes them on read.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="SignatureValue", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="base64Binary", Namespace:="http://www.ebics.org/S001")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_SignatureValue As Byte()

    <System.Xml.Serialization.XmlElement(ElementName:="PartnerID", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="token", Namespace:="http://www.ebics.org/S001")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PartnerID As String

    <System.Xml.Serialization.XmlElement(ElementName:="UserID", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="token", Namespace:="http://www.ebics.org/S001")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_UserID As String

    ''' <summary>
    ''' Uses the XML Signature namespace rather than S001, so the element carries a different
    ''' namespace from its siblings.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(Type:=GetType(X509Data), ElementName:="X509Data", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.w3.org/2000/09/xmldsig#")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_X509Data As X509Data

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property SignatureVersion() As String
        Get
            Return Obj_SignatureVersion
        End Get
        Set(ByVal value As String)
            Obj_SignatureVersion = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property SignatureValue() As Byte()
        Get
            ' Returns the stored array itself, so changes made to the returned array after it is
            ' read or assigned also show up in the output.
            Return Obj_SignatureValue
        End Get
        Set(ByVal value As Byte())
            Obj_SignatureValue = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property PartnerID() As String
        Get
            Return Obj_PartnerID
        End Get
        Set(ByVal value As String)
            Obj_PartnerID = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property UserID() As String
        Get
            Return Obj_UserID
        End Get
        Set(ByVal value As String)
            Obj_UserID = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property X509Data() As X509Data
        Get
            ' Reading the property creates and stores an empty X509Data, which then appears in the
            ' serialized signature.
            If (Not (Obj_X509Data) Is Nothing) Then
                Return Obj_X509Data
            End If
            Obj_X509Data = New X509Data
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
