' Maps EBICS key management XML to objects for System.Xml.Serialization.XmlSerializer. Each
' property binds one element, attribute or text node, and the serializer does all parsing and
' writing, so none of these classes holds logic. Types nest by reference:
' UserSignatureDataSigBookType holds OrderSignatureDataType entries that carry X509Data, and
' HAAResponseOrderDataType holds Service entries. Elements live in one of two namespaces, S002 or
' urn:org:ebics:H005, as each attribute declares. The Any and AnyAttr members keep content that no
' other member maps, so it is written back rather than dropped.
Option Strict Off
Option Explicit On

Namespace EBICS_H005_keymgmt_response
    ''' <summary>
    ''' The XmlRoot attribute lets this class be a document's top element, named UserSignatureData
    ''' in the S002 namespace. Deserializing a document whose root has another name or namespace
    ''' makes XmlSerializer throw an InvalidOperationException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/S002"), _
     System.Xml.Serialization.XmlRootAttribute("UserSignatureData", [Namespace]:="http://www.ebics.org/S002", IsNullable:=False)> _
    Public Class UserSignatureDataSigBookType

        ''' <summary>
        ''' Each OrderSignatureData child becomes one array entry, with no wrapper element around
        ''' them. A book with two signatures gives an array of length 2 and is written back as two
        ''' sibling elements. When the array is Nothing, no elements are written.
        ''' </summary>
        Private orderSignatureDataField() As OrderSignatureDataType

        ''' <summary>
        ''' Collects every child element that no other member of this class maps. Extension content
        ''' therefore survives a read followed by a write.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute("OrderSignatureData")> _
        Public Property OrderSignatureData() As OrderSignatureDataType()
            Get
                Return Me.orderSignatureDataField
            End Get
            Set(ByVal value As OrderSignatureDataType())
                Me.orderSignatureDataField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/S002"), _
     System.Xml.Serialization.XmlRootAttribute("OrderSignatureData", [Namespace]:="http://www.ebics.org/S002", IsNullable:=False)> _
    Public Class OrderSignatureDataType

        ''' <summary>
        ''' Element order on output follows the member order in this class. Reordering these fields'
        ''' properties can produce XML that a schema-validating reader rejects.
        ''' </summary>
        Private signatureVersionField As String

        ''' <summary>
        ''' Holds the raw signature bytes, not text.
        ''' </summary>
        Private signatureValueField() As Byte

        Private partnerIDField As String

        Private userIDField As String

        Private x509DataField As X509DataType

        ''' <summary>
        ''' The token data type maps to an ordinary String; the serializer stores and writes the
        ''' text as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property SignatureVersion() As String
            Get
                Return Me.signatureVersionField
            End Get
            Set(ByVal value As String)
                Me.signatureVersionField = value
            End Set
        End Property

        ''' <summary>
        ''' With base64Binary, the serializer converts between this byte array and Base64 element
        ''' text. Callers never handle the encoded string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public Property SignatureValue() As Byte()
            Get
                Return Me.signatureValueField
            End Get
            Set(ByVal value() As Byte)
                Me.signatureValueField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(ByVal value As String)
                Me.userIDField = value
            End Set
        End Property

        ''' <summary>
        ''' This element is bound to the W3C XML Signature namespace rather than S002. Changing the
        ''' namespace here would stop incoming X509Data elements from matching, and the property
        ''' would stay Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
        Public Property X509Data() As X509DataType
            Get
                Return Me.x509DataField
            End Get
            Set(ByVal value As X509DataType)
                Me.x509DataField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root element SignaturePubKeyOrderData in the S002 namespace. Its children are the key info,
    ''' then PartnerID and UserID, then any unmapped elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/S002"), _
     System.Xml.Serialization.XmlRootAttribute("SignaturePubKeyOrderData", [Namespace]:="http://www.ebics.org/S002", IsNullable:=False)> _
    Public Class SignaturePubKeyOrderDataType

        ''' <summary>
        ''' Has no element attribute, so the element takes the property name SignaturePubKeyInfo and
        ''' the class's S002 namespace. A null value is simply omitted on output.
        ''' </summary>
        Private signaturePubKeyInfoField As SignaturePubKeyInfoType

        Private partnerIDField As String

        Private userIDField As String

        ''' <summary>
        ''' Catches unmapped child elements, as on the signature book, so they are preserved through
        ''' a round trip.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        Public Property SignaturePubKeyInfo() As SignaturePubKeyInfoType
            Get
                Return Me.signaturePubKeyInfoField
            End Get
            Set(ByVal value As SignaturePubKeyInfoType)
                Me.signaturePubKeyInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(ByVal value As String)
                Me.userIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The root element is named SignaturePubKeyInfo, the same name the property above uses for its
    ''' child element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/S002"), _
     System.Xml.Serialization.XmlRootAttribute("SignaturePubKeyInfo", [Namespace]:="http://www.ebics.org/S002", IsNullable:=False)> _
    Public Class SignaturePubKeyInfoType
        Inherits PubKeyInfoType

        Private signatureVersionField As String

        ''' <summary>
        ''' SignatureVersion is a token, kept as a plain String.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property SignatureVersion() As String
            Get
                Return Me.signatureVersionField
            End Get
            Set(ByVal value As String)
                Me.signatureVersionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' AnonymousType True means the type has no named schema type of its own. With no name given in
    ''' XmlRoot, the root element is called Parameter after the class, in the H005 namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class Parameter

        Private nameField As String

        ''' <summary>
        ''' Holds a ParameterValue instance, serialized as the Value child element after Name.
        ''' </summary>
        Private valueField As ParameterValue

        ''' <summary>
        ''' The parameter name is a token; it is written as the first child, Name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        Public Property Value() As ParameterValue
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As ParameterValue)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root element HAAResponseOrderData in the H005 namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HAAResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HAAResponseOrderDataType

        ''' <summary>
        ''' Each Service child maps to a RestrictedServiceType entry, written as repeated siblings
        ''' with no wrapper.
        ''' </summary>
        Private serviceField() As RestrictedServiceType

        ''' <summary>
        ''' Holds the elements that follow Service and that no member maps, so they are kept for
        ''' output.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute("Service")> _
        Public Property Service() As RestrictedServiceType()
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType())
                Me.serviceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' XmlInclude registers RestrictedServiceType as a derived type. A ServiceType-typed slot can
    ''' then hold that subclass: the serializer writes xsi:type for it and restores the subclass on
    ''' reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RestrictedServiceType))> _
    Public Class ServiceType

        ''' <summary>
        ''' ServiceName, Scope, ServiceOption, Container and MsgName are written in this order. Each
        ''' element takes its property name in the H005 namespace, and a Nothing value is left out.
        ''' </summary>
        Private serviceNameField As String

        Private scopeField As String

        Private serviceOptionField As String

        ''' <summary>
        ''' Typed as ContainerFlagType, one of the subclasses registered on FlagAttribType.
        ''' </summary>
        Private containerField As ContainerFlagType

        ''' <summary>
        ''' MsgName is complex content: attributes plus text, mapped by MessageType.
        ''' </summary>
        Private msgNameField As MessageType

        Public Property ServiceName() As String
            Get
                Return Me.serviceNameField
            End Get
            Set(ByVal value As String)
                Me.serviceNameField = value
            End Set
        End Property

        Public Property Scope() As String
            Get
                Return Me.scopeField
            End Get
            Set(ByVal value As String)
                Me.scopeField = value
            End Set
        End Property

        Public Property ServiceOption() As String
            Get
                Return Me.serviceOptionField
            End Get
            Set(ByVal value As String)
                Me.serviceOptionField = value
            End Set
        End Property

        Public Property Container() As ContainerFlagType
            Get
                Return Me.containerField
            End Get
            Set(ByVal value As ContainerFlagType)
                Me.containerField = value
            End Set
        End Property

        Public Property MsgName() As MessageType
            Get
                Return Me.msgNameField
            End Get
            Set(ByVal value As MessageType)
                Me.msgNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Registers SignatureFlagType and ContainerFlagType so the serializer can read and write them
    ''' wherever FlagAttribType is expected, marking them with xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SignatureFlagType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContainerFlagType))> _
    Public Class FlagAttribType

        ''' <summary>
        ''' Collects attributes on the element that no member maps. This class maps none itself, so
        ''' without further mapped members in a subclass, every attribute lands here.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute

        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps an element that carries three optional attributes and a text body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class MessageType

        ''' <summary>
        ''' Each of these fields stays Nothing when its attribute is absent, and a Nothing field
        ''' writes no attribute.
        ''' </summary>
        Private variantField As String

        Private versionField As String

        Private formatField As String

        Private valueField As String

        ''' <summary>
        ''' The brackets are needed because Variant is a reserved word in Visual Basic. The XML
        ''' attribute name is still variant, taken from the property name.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property [variant]() As String
            Get
                Return Me.variantField
            End Get
            Set(ByVal value As String)
                Me.variantField = value
            End Set
        End Property

        ''' <summary>
        ''' The lower-case property names are used unchanged as the XML attribute names version and
        ''' format.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As String)
                Me.versionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property format() As String
            Get
                Return Me.formatField
            End Get
            Set(ByVal value As String)
                Me.formatField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText binds the element's character content, which sits beside the three attributes.
        ''' For an element carrying a variant attribute and some text, [variant] gets the attribute
        ''' value and Value gets the text. A class may have only one XmlText member.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

End Namespace
