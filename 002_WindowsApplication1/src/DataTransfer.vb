' Maps the DataTransfer element, which pairs a SignatureData child with an OrderData child, both
' qualified in the H003 namespace. The serializer reads and writes the public fields and ignores
' the properties. Each property getter creates an empty child on first read, so merely reading a
' property makes that element appear in the output.
Imports System.Xml.Serialization


<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataTransfer", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class DataTransfer
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferSignatureData), ElementName:="SignatureData", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_SignatureData As DataTransferSignatureData
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferOrderData), ElementName:="OrderData", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_OrderData As DataTransferOrderData
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property SignatureData() As DataTransferSignatureData
        Get
            ' Because the child is created lazily, a caller can set nested values without
            ' constructing it first. The same behaviour turns an omitted element into an empty one
            ' once it has been read.
            If (Obj_SignatureData Is Nothing) Then
                Obj_SignatureData = New DataTransferSignatureData
            End If
            Return Obj_SignatureData
        End Get
        Set(ByVal value As DataTransferSignatureData)
            Obj_SignatureData = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrderData() As DataTransferOrderData
        Get
            If (Obj_OrderData Is Nothing) Then
                Obj_OrderData = New DataTransferOrderData
            End If
            Return Obj_OrderData
        End Get
        Set(ByVal value As DataTransferOrderData)
            Obj_OrderData = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class
