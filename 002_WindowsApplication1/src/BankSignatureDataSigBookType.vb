' Holds one signature-book entry for XML serialization in the H003 namespace. The OrderSignature
' string travels through the public field, and the property only wraps it. Unknown sibling
' elements are kept in Any.
Imports System.Xml.Serialization


<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankSignatureDataSigBookType", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class BankSignatureDataSigBookType
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderSignature", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_OrderSignature As String
    
    ''' <summary>
    ''' Elements that match no declared member are collected here on read and written back on write,
    ''' so a round trip keeps them.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrderSignature() As String
        Get
            Return Obj_OrderSignature
        End Get
        Set(ByVal value As String)
            Obj_OrderSignature = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class
