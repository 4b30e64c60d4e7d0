Option Strict Off
Option Explicit On

Namespace EBICS_H005_ebicsRequest

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/S002"),  _
 System.Xml.Serialization.XmlRootAttribute("UserSignatureData", [Namespace]:="http://www.ebics.org/S002", IsNullable:=false)>  _
Public Class UserSignatureDataSigBookType
    
    Private orderSignatureDataField() As OrderSignatureDataType
    
    Private anyField() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlElementAttribute("OrderSignatureData")>  _
    Public Property OrderSignatureData() As OrderSignatureDataType()
        Get
            Return Me.orderSignatureDataField
        End Get
        Set
            Me.orderSignatureDataField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/S002"),  _
 System.Xml.Serialization.XmlRootAttribute("OrderSignatureData", [Namespace]:="http://www.ebics.org/S002", IsNullable:=false)>  _
Public Class OrderSignatureDataType
    
    Private signatureVersionField As String
    
    Private signatureValueField() As Byte
    
    Private partnerIDField As String
    
    Private userIDField As String
    
    Private x509DataField As X509DataType
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property SignatureVersion() As String
        Get
            Return Me.signatureVersionField
        End Get
        Set
            Me.signatureVersionField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
    Public Property SignatureValue() As Byte()
        Get
            Return Me.signatureValueField
        End Get
        Set
            Me.signatureValueField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property PartnerID() As String
        Get
            Return Me.partnerIDField
        End Get
        Set
            Me.partnerIDField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property UserID() As String
        Get
            Return Me.userIDField
        End Get
        Set
            Me.userIDField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
    Public Property X509Data() As X509DataType
        Get
            Return Me.x509DataField
        End Get
        Set
            Me.x509DataField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/S002"),  _
 System.Xml.Serialization.XmlRootAttribute("SignaturePubKeyOrderData", [Namespace]:="http://www.ebics.org/S002", IsNullable:=false)>  _
Public Class SignaturePubKeyOrderDataType
    
    Private signaturePubKeyInfoField As SignaturePubKeyInfoType
    
    Private partnerIDField As String
    
    Private userIDField As String
    
    Private anyField() As System.Xml.XmlElement
    
    Public Property SignaturePubKeyInfo() As SignaturePubKeyInfoType
        Get
            Return Me.signaturePubKeyInfoField
        End Get
        Set
            Me.signaturePubKeyInfoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property PartnerID() As String
        Get
            Return Me.partnerIDField
        End Get
        Set
            Me.partnerIDField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property UserID() As String
        Get
            Return Me.userIDField
        End Get
        Set
            Me.userIDField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/S002"),  _
 System.Xml.Serialization.XmlRootAttribute("SignaturePubKeyInfo", [Namespace]:="http://www.ebics.org/S002", IsNullable:=false)>  _
Public Class SignaturePubKeyInfoType
    Inherits PubKeyInfoType
    
    Private signatureVersionField As String
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property SignatureVersion() As String
        Get
            Return Me.signatureVersionField
        End Get
        Set
            Me.signatureVersionField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class Parameter
    
    Private nameField As String
    
    Private valueField As ParameterValue
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property Value() As ParameterValue
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HAAResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HAAResponseOrderDataType
    
    Private serviceField() As RestrictedServiceType
    
    Private anyField() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlElementAttribute("Service")>  _
    Public Property Service() As RestrictedServiceType()
        Get
            Return Me.serviceField
        End Get
        Set
            Me.serviceField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlIncludeAttribute(GetType(RestrictedServiceType)), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class ServiceType
    
    Private serviceNameField As String
    
    Private scopeField As String
    
    Private serviceOptionField As String
    
    Private containerField As ContainerFlagType
    
    Private msgNameField As MessageType
    
    Public Property ServiceName() As String
        Get
            Return Me.serviceNameField
        End Get
        Set
            Me.serviceNameField = value
        End Set
    End Property
    
    Public Property Scope() As String
        Get
            Return Me.scopeField
        End Get
        Set
            Me.scopeField = value
        End Set
    End Property
    
    Public Property ServiceOption() As String
        Get
            Return Me.serviceOptionField
        End Get
        Set
            Me.serviceOptionField = value
        End Set
    End Property
    
    Public Property Container() As ContainerFlagType
        Get
            Return Me.containerField
        End Get
        Set
            Me.containerField = value
        End Set
    End Property
    
    Public Property MsgName() As MessageType
        Get
            If (Me.msgNameField Is Nothing) Then
                Me.msgNameField = New MessageType()
            End If
            Return Me.msgNameField
        End Get
        Set
            Me.msgNameField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class ContainerFlagType
    
    Private containerTypeField As String
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property containerType() As String
        Get
            Return Me.containerTypeField
        End Get
        Set
            Me.containerTypeField = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlIncludeAttribute(GetType(SignatureFlagType)), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class FlagAttribType
    
    Private anyAttrField() As System.Xml.XmlAttribute
    
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public Property AnyAttr() As System.Xml.XmlAttribute()
        Get
            Return Me.anyAttrField
        End Get
        Set
            Me.anyAttrField = value
        End Set
    End Property
End Class

End Namespace
