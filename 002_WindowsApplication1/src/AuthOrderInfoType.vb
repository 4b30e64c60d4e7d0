' Holds one order entry as the XML type AuthOrderInfoType. It carries the order type, transfer
' type, format, description and required signature count, plus any unknown elements. The
' serializer works on the Obj_ fields, and the XmlIgnore properties are plain accessors over them.
' Reference fields left as Nothing are omitted from the output because IsNullable is false.
' TransferType instead depends on a separate Specified flag, which only its property setter
' raises.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="AuthOrderInfoType", Namespace:="http://www.ebics.org/H003")>  _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class AuthOrderInfoType
    ''' <summary>
    ''' Not created on read, unlike the lazy members elsewhere, so the OrderType element stays
    ''' absent until a value is assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(Type:=GetType(OrderTType), ElementName:="OrderType", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderType As OrderTType

    <System.Xml.Serialization.XmlElement(ElementName:="TransferType", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TransferType As TransferType

    ''' <summary>
    ''' The serializer writes TransferType only while this is True, and it sets the flag to True
    ''' when the element is present on read. Assigning Obj_TransferType directly leaves the flag
    ''' False, and the value is then dropped on output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TransferTypeSpecified As Boolean

    <System.Xml.Serialization.XmlElement(ElementName:="OrderFormat", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="token", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderFormat As String

    <System.Xml.Serialization.XmlElement(ElementName:="Description", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Description As String

    ''' <summary>
    ''' Kept as a String because the serializer maps the nonNegativeInteger schema type to String. A
    ''' caller supplies the digits, such as "2", and nothing here checks the text.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="NumSigRequired", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, DataType:="nonNegativeInteger", Namespace:="http://www.ebics.org/H003")>  _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_NumSigRequired As String

    ''' <summary>
    ''' Keeps unmapped child elements so that they survive a read followed by a write.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElement()>  _
    Public [Any] As System.Xml.XmlElement()

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrderType() As OrderTType
        Get
            Return Obj_OrderType
        End Get
        Set(ByVal value As OrderTType)
            Obj_OrderType = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property TransferType() As TransferType
        Get
            Return Obj_TransferType
        End Get
        Set(ByVal value As TransferType)
            Obj_TransferType = value
            ' Going through the property raises the flag, so the element is written even when the
            ' value equals the type's default.
            Obj_TransferTypeSpecified = true
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrderFormat() As String
        Get
            Return Obj_OrderFormat
        End Get
        Set(ByVal value As String)
            Obj_OrderFormat = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Description() As String
        Get
            Return Obj_Description
        End Get
        Set(ByVal value As String)
            Obj_Description = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property NumSigRequired() As String
        Get
            Return Obj_NumSigRequired
        End Get
        Set(ByVal value As String)
            Obj_NumSigRequired = value
        End Set
    End Property

    Public Sub New()
        MyBase.New
    End Sub
End Class
