' Declares more H003 and S001 mapping classes: a root wrapper for the HVS order parameters, two
' element types that carry binary payloads as base64 text, and root wrappers for signature data.
' XmlSerializer converts the Byte() values to and from base64 itself, so callers deal with raw
' bytes and never with the encoded text.
Imports System.Xml.Serialization
#Region "Type Specific"

''' <summary>
''' classe générique contenant des informations sur le contexte 
''' </summary>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="HVSOrderParams", [Namespace]:="http://www.ebics.org/H003", IsNullable:=False)> _
Public Class HVSOrderParams : Inherits HVSOrderParamsType
End Class

#End Region

'Classes ajoutées
<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataTransferSignatureData", [Namespace]:="http://www.ebics.org/H003")> _
Public Class DataTransferSignatureData
    ''' <summary>
    ''' Written only when Obj_authenticateSpecified is True, which the setter below ensures; with
    ''' the unqualified form the attribute carries no prefix.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    ''' <summary>
    ''' The byte array becomes the element's text in base64; a Nothing array writes no text, and
    ''' parsing turns the text back into bytes.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As Byte()

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Me.Obj_authenticateSpecified = True
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As Byte()
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal value As Byte())
            Me.Obj_Value = value
        End Set
    End Property

End Class

<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataTransferOrderData", [Namespace]:="http://www.ebics.org/H003")> _
Public Class DataTransferOrderData
    ''' <summary>
    ''' This class maps no authenticate field, so any attribute on the element, authenticate
    ''' included, is collected here when parsed and written back from here when serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute

    ''' <summary>
    ''' The order payload travels as base64 text in the same way as the signature data above.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As Byte()
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As Byte()
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal value As Byte())
            Me.Obj_Value = value
        End Set
    End Property
End Class

''' <summary>
''' classe générique contenant les données signées 
''' </summary>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="OrderSignatureData", [Namespace]:="http://www.ebics.org/S001", IsNullable:=False)> _
Public Class OrderSignatureData : Inherits OrderSignatureDataType
End Class

''' <summary>
''' Declares no members, so it serializes as an empty EBICSSignatureData root in the S001 namespace,
''' and any content inside it is dropped when parsed.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="EBICSSignatureData", [Namespace]:="http://www.ebics.org/S001", IsNullable:=False)> _
Public Class EBICSSignatureData
End Class
