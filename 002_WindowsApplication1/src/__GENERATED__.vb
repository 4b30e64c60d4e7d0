' Declares classes that XmlSerializer maps to root elements in the H003 and S001 XML namespaces.
' Most classes here only add an XmlRoot name and namespace to an inherited type, so serializing
' one writes that root element with the inherited members inside. Parameter and Value are defined
' fully here. The serializer reads and writes their public Obj_ fields, while the matching
' properties are marked XmlIgnore so each value is emitted only once.
Imports System.Xml.Serialization

<Serializable()>
<XmlRoot(ElementName:="FULOrderParams", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class FULOrderParams
    Inherits FULOrderParamsType
End Class

<Serializable()>
<XmlRoot(ElementName:="Parameter", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class Parameter
    ''' <summary>
    ''' The token data type has the serializer treat the name as schema token text, while the field
    ''' stays a plain String.
    ''' </summary>
    <XmlElement(ElementName:="Name", IsNullable:=False,
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token",
        [Namespace]:="http://www.ebics.org/H003")>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Obj_Name As String

    ''' <summary>
    ''' Because IsNullable is False, a Nothing field is left out of the output instead of being
    ''' written as a nil element.
    ''' </summary>
    <XmlElement(Type:=GetType(Value), ElementName:="Value", IsNullable:=False,
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.ebics.org/H003")>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Obj_Value As Value

    ''' <summary>
    ''' These properties only wrap the Obj_ fields, so code may use either the property or the field
    ''' and get the same serialized result.
    ''' </summary>
    <XmlIgnore()>
    Public Property Name() As String
        Get
            Return Obj_Name
        End Get
        Set(ByVal Value As String)
            Obj_Name = Value
        End Set
    End Property

    <XmlIgnore()>
    Public Property Value() As Value
        Get
            ' Reading this property creates a Value when none is set. Even a read-only access
            ' therefore makes a Value element appear on the next serialization, with Type="string"
            ' and no text.
            If Obj_Value Is Nothing Then Obj_Value = New Value()

            Return Obj_Value
        End Get
        Set(ByVal Value As Value)
            Obj_Value = Value
        End Set
    End Property
End Class

<Serializable()>
<XmlType(TypeName:="Value", [Namespace]:="http://www.ebics.org/H003")>
Public Class Value
    <XmlAttribute(AttributeName:="Type",
        Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="NCName",
        [Namespace]:="http://www.ebics.org/H003")>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Obj_Type As String = "string"

    ''' <summary>
    ''' XmlText makes this field the element's text content, so Type "string" with value abc
    ''' serializes as &lt;Value Type="string"&gt;abc&lt;/Value&gt;.
    ''' </summary>
    <XmlText(DataType:="string")>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Obj_Value As String

    <XmlIgnore()>
    Public Property Type() As String
        Get
            Return Obj_Type
        End Get
        Set(ByVal Value As String)
            Obj_Type = Value
        End Set
    End Property

    <XmlIgnore()>
    Public Property Value() As String
        Get
            Return Obj_Value
        End Get
        Set(ByVal Value As String)
            Obj_Value = Value
        End Set
    End Property
End Class

''' <summary>
''' This class and SignaturePubKeyOrderData use the S001 namespace, while the other roots in this
''' file use H003.
''' </summary>
<Serializable()>
<XmlRoot(ElementName:="UserSignatureData", [Namespace]:="http://www.ebics.org/S001",
    IsNullable:=False)>
Public Class UserSignatureData
    Inherits UserSignatureDataSigBookType
End Class

<Serializable()>
<XmlRoot(ElementName:="SignaturePubKeyOrderData", [Namespace]:="http://www.ebics.org/S001",
    IsNullable:=False)>
Public Class SignaturePubKeyOrderData
    Inherits SignaturePubKeyOrderDataType
End Class

<Serializable()>
<XmlRoot(ElementName:="StandardOrderParams", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class StandardOrderParams
    Inherits StandardOrderParamsType
End Class

''' <summary>
''' EBICSOrderData declares no members or base type, so it serializes as an empty root element.
''' </summary>
<Serializable()>
<XmlRoot(ElementName:="EBICSOrderData", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class EBICSOrderData

End Class

<Serializable()>
<XmlRoot(ElementName:="HAAResponseOrderData", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class HAAResponseOrderData
    Inherits HAAResponseOrderDataType
End Class

<Serializable()>
<XmlRoot(ElementName:="HVZOrderParams", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class HVZOrderParams
    Inherits HVZOrderParamsType
End Class

<Serializable()>
<XmlRoot(ElementName:="HVDOrderParams", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class HVDOrderParams
    Inherits HVDOrderParamsType
End Class

<Serializable()>
<XmlRoot(ElementName:="FDLOrderParams", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class FDLOrderParams
    Inherits FDLOrderParamsType
End Class

<Serializable()>
<XmlRoot(ElementName:="BankSignatureData", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class BankSignatureData
    Inherits BankSignatureDataSigBookType
End Class

<Serializable()>
<XmlRoot(ElementName:="HSARequestOrderData", [Namespace]:="http://www.ebics.org/H003",
    IsNullable:=False)>
Public Class HSARequestOrderData
    Inherits HSARequestOrderDataType
End Class
