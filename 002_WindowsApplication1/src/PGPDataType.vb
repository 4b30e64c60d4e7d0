' Maps the XML-Signature PGPData structure: a key ID and a key packet, both raw bytes that the
' serializer converts to and from base64 text, plus Any for extension elements. Only the fields
' take part in serialization. The properties hand out the stored array references themselves, so
' changing an element of a returned array changes the data that will be written.
Imports System.Xml.Serialization


<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PGPDataType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
Public Class PGPDataType
    
    ''' <summary>
    ''' A Nothing array makes the serializer omit PGPKeyID because IsNullable is false. The same
    ''' holds for PGPKeyPacket below.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(ElementName:="PGPKeyID", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
    Public Obj_PGPKeyID() As Byte
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(ElementName:="PGPKeyPacket", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
    Public Obj_PGPKeyPacket() As Byte
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property PGPKeyID() As Byte()
        Get
            Return Obj_PGPKeyID
        End Get
        Set(ByVal value As Byte())
            Obj_PGPKeyID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property PGPKeyPacket() As Byte()
        Get
            Return Obj_PGPKeyPacket
        End Get
        Set(ByVal value As Byte())
            Obj_PGPKeyPacket = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class
