' Holds one signature property in the W3C XML Signature namespace. It has a Target attribute, an
' optional Id attribute, at most one unmapped child element, and text content. The fields carry
' the XML mapping and the properties wrap them. Unset attributes are omitted while they are
' Nothing.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="SignaturePropertyType", Namespace:="http://www.w3.org/2000/09/xmldsig#")>  _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class SignaturePropertyType
    ''' <summary>
    ''' anyURI attribute; the string is written as given and is not checked here.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute(AttributeName:="Target", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", Namespace:="http://www.w3.org/2000/09/xmldsig#")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Target As String

    ''' <summary>
    ''' The ID schema type requires the value to be unique within the document, which nothing in
    ''' this class enforces.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute(AttributeName:="Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", Namespace:="http://www.w3.org/2000/09/xmldsig#")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Id As String

    ''' <summary>
    ''' A single XmlElement rather than an array, so unlike the H003 types it holds only one extra
    ''' child element.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElement()>  _
    Public [Any] As System.Xml.XmlElement

    ''' <summary>
    ''' XmlText places this string as character content beside the optional Any element.
    ''' </summary>
    <System.Xml.Serialization.XmlText(DataType:="string"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As String

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Target() As String
        Get
            Return Obj_Target
        End Get
        Set(ByVal value As String)
            Obj_Target = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Id() As String
        Get
            Return Obj_Id
        End Get
        Set(ByVal value As String)
            Obj_Id = value
        End Set
    End Property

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
