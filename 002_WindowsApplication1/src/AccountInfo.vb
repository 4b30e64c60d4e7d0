' Describes one account as an XML element in the H003 namespace. It adds an ID attribute, a
' UsageOrderTypes element and a catch-all for unknown elements to the members inherited from
' AccountType. The XmlSerializer reads and writes the public Obj_ fields. The matching properties
' are marked XmlIgnore and only wrap those fields, so nothing is emitted twice.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="AccountInfo", Namespace:="http://www.ebics.org/H003")>  _
Public Class AccountInfo
    Inherits AccountType

    ''' <summary>
    ''' Written as an unqualified attribute with the token type; while the field is Nothing, the
    ''' attribute is left out.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute(AttributeName:="ID", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ID As String

    <System.Xml.Serialization.XmlElement(ElementName:="UsageOrderTypes", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_UsageOrderTypes As String

    ''' <summary>
    ''' Collects child elements that no field maps, so unknown content read in is written back out
    ''' instead of being dropped.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElement()>  _
    Public [Any] As System.Xml.XmlElement()

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ID() As String
        Get
            Return Obj_ID
        End Get
        Set(ByVal value As String)
            Obj_ID = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property UsageOrderTypes() As String
        Get
            Return Obj_UsageOrderTypes
        End Get
        Set(ByVal value As String)
            Obj_UsageOrderTypes = value
        End Set
    End Property

    Public Sub New()
        MyBase.New
    End Sub
End Class
