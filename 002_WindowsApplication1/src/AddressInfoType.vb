Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Every element is optional. Because IsNullable is false, a field left as Nothing is omitted
''' rather than written empty.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="AddressInfoType", Namespace:="http://www.ebics.org/H003")>  _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class AddressInfoType
    ''' <summary>
    ''' Name, Street, City, Region and Country are typed normalizedString, which the schema defines
    ''' without tabs or line breaks. PostCode is typed token, which also excludes leading, trailing
    ''' and doubled spaces.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="Name", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Name As String

    ''' <summary>
    ''' XmlSerializer writes these fields in declaration order, so Name, Street, PostCode, City,
    ''' Region, Country is the element sequence on output; moving a field here moves its element.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="Street", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Street As String

    <System.Xml.Serialization.XmlElement(ElementName:="PostCode", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="token", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PostCode As String

    <System.Xml.Serialization.XmlElement(ElementName:="City", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_City As String

    <System.Xml.Serialization.XmlElement(ElementName:="Region", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Region As String

    ''' <summary>
    ''' Each element names the H003 namespace on its own attribute, so a child keeps that namespace
    ''' even if a containing type uses another.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="Country", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Country As String

    ''' <summary>
    ''' Unknown child elements read here are written back after the named fields.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElement()>  _
    Public [Any] As System.Xml.XmlElement()

    ''' <summary>
    ''' XmlIgnore keeps the serializer from also writing each public property, which would otherwise
    ''' add a second element named like the field's, for example a second Name; only the Obj_ fields
    ''' reach the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Name() As String
        Get
            ' Returns the field directly, so Nothing comes back when the element was absent on
            ' read.
            Return Obj_Name
        End Get
        Set(ByVal value As String)
            ' No trimming or checking happens here: a value with tabs or line breaks is stored and
            ' later written as given, and assigning Nothing drops the Name element from output.
            Obj_Name = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Street() As String
        Get
            Return Obj_Street
        End Get
        Set(ByVal value As String)
            Obj_Street = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property PostCode() As String
        Get
            Return Obj_PostCode
        End Get
        Set(ByVal value As String)
            Obj_PostCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property City() As String
        Get
            Return Obj_City
        End Get
        Set(ByVal value As String)
            ' Works the same way as Name; an empty string still writes an empty City element,
            ' unlike Nothing.
            Obj_City = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Region() As String
        Get
            Return Obj_Region
        End Get
        Set(ByVal value As String)
            ' Region follows the same rule; leaving it Nothing omits the element.
            Obj_Region = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Country() As String
        Get
            Return Obj_Country
        End Get
        Set(ByVal value As String)
            ' Country is stored as free text here, with no code list or length limit applied.
            Obj_Country = value
        End Set
    End Property

    ''' <summary>
    ''' The serializer needs this public parameterless constructor to create instances while
    ''' reading; a new instance has every field and Any set to Nothing, so it serializes with no
    ''' child elements.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
End Class
