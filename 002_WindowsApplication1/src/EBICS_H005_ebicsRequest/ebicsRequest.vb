' Holds plain data classes that the .NET XmlSerializer maps to and from XML in the
' urn:org:ebics:H005 namespace. They cover four request order data roots (HCARequestOrderData,
' HCSRequestOrderData, HIARequestOrderData, H3KRequestOrderData) and the HKDResponseOrderData
' root, which describes a partner's address, bank, accounts, permitted orders and users. Every
' class only keeps values in private fields behind public properties, with no logic. The
' attributes on classes and properties decide whether a value becomes an element, an attribute or
' text, and they fix element names, namespaces, schema data types, defaults and how derived
' classes are recognised. Root classes nest the other classes, so a serializer built for a root
' type reaches every class that root references; elements it cannot match are kept in Any arrays
' where a class declares one.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace EBICS_H005_ebicsRequest

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class MessageType

        ''' <summary>
        ''' MessageType maps one element whose text content is Value and whose variant, version and
        ''' format become XML attributes. An attribute whose property is Nothing is left out of the
        ''' output, and on reading, an absent attribute leaves its field Nothing.
        ''' </summary>
        Private variantField As String

        Private versionField As String

        Private formatField As String

        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
         Public Property [variant]() As String
            Get
                ' The property is written in brackets because Variant is a reserved word in Visual
                ' Basic; the XML attribute is still named variant, taken from the property name.
                Return Me.variantField
            End Get
            Set(value As String)
                Me.variantField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
         Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set(value As String)
                Me.versionField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
         Public Property format() As String
            Get
                ' format is an attribute like variant and version, and it is held as an unchecked
                ' String.
                Return Me.formatField
            End Get
            Set(value As String)
                Me.formatField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
         Public Property Value() As String
            Get
                ' Value is written as the element's character data rather than as a child element,
                ' so this element carries only text plus the three attributes. DataType token
                ' declares the schema type; nothing in this class trims or checks the stored
                ' string.
                Return Me.valueField
            End Get
            Set(value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HCARequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HCARequestOrderDataType

        ''' <summary>
        ''' HCARequestOrderDataType is used as the document root for an HCARequestOrderData element,
        ''' declared non-nillable. Its children follow member order: authentication key info,
        ''' encryption key info, PartnerID, UserID, then any unmatched extra elements.
        ''' </summary>
        Private authenticationPubKeyInfoField As AuthenticationPubKeyInfoType

        Private encryptionPubKeyInfoField As EncryptionPubKeyInfoType

        Private partnerIDField As String

        Private userIDField As String

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
            Get
                ' The property is typed as the derived AuthenticationPubKeyInfoType, so when the
                ' runtime object is exactly that type the serializer writes its members without an
                ' xsi:type attribute. That content is the inherited X509Data and Any first, then
                ' AuthenticationVersion.
                Return Me.authenticationPubKeyInfoField
            End Get
            Set(value As AuthenticationPubKeyInfoType)
                ' The setter stores the reference it is given, so later changes to that object
                ' show through this property and through any serialized output made afterwards.
                Me.authenticationPubKeyInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
            Get
                ' EncryptionPubKeyInfo works like AuthenticationPubKeyInfo but with
                ' EncryptionPubKeyInfoType, whose last element is EncryptionVersion.
                Return Me.encryptionPubKeyInfoField
            End Get
            Set(value As EncryptionPubKeyInfoType)
                Me.encryptionPubKeyInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property PartnerID() As String
            Get
                ' PartnerID and UserID are written as child elements named after the properties. A
                ' Nothing value is omitted from the output rather than written as an empty
                ' element.
                Return Me.partnerIDField
            End Get
            Set(value As String)
                Me.partnerIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(value As String)
                Me.userIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                ' Any receives, in document order, every child element the deserializer cannot
                ' match to a declared property, and writes them back after the known elements on
                ' output. When no such element occurs, Any stays Nothing and nothing extra is
                ' written.
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AuthenticationPubKeyInfoType
        Inherits PubKeyInfoType1

        ''' <summary>
        ''' AuthenticationVersion is the only member this subclass adds. Base class members are
        ''' written first, so it follows the inherited X509Data element and any extra elements held
        ''' in the inherited Any array.
        ''' </summary>
        Private authenticationVersionField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property AuthenticationVersion() As String
            Get
                Return Me.authenticationVersionField
            End Get
            Set(value As String)
                Me.authenticationVersionField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PubKeyInfoType", [Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticationPubKeyInfoType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EncryptionPubKeyInfoType))> _
    Public Class PubKeyInfoType1

        ''' <summary>
        ''' The class is mapped to the schema type name PubKeyInfoType, so its Visual Basic name
        ''' does not appear in the XML. The two XmlInclude attributes let the serializer write and
        ''' read the authentication and encryption subclasses wherever this base type is declared,
        ''' marking them with xsi:type.
        ''' </summary>
        Private x509DataField As X509DataType

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
         Public Property X509Data() As X509DataType
            Get
                ' X509Data is qualified with the XML Signature namespace, not urn:org:ebics:H005.
                ' Its element is written in that namespace, and on input it is matched only when
                ' it appears in that namespace.
                Return Me.x509DataField
            End Get
            Set(value As X509DataType)
                Me.x509DataField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                ' Unmatched elements inside a public key info element land here, before any
                ' version element a subclass adds.
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class EncryptionPubKeyInfoType
        Inherits PubKeyInfoType1

        ''' <summary>
        ''' EncryptionPubKeyInfoType adds only EncryptionVersion to the inherited X509Data and Any;
        ''' the version is kept as unchecked token text.
        ''' </summary>
        Private encryptionVersionField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property EncryptionVersion() As String
            Get
                Return Me.encryptionVersionField
            End Get
            Set(value As String)
                Me.encryptionVersionField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HCSRequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HCSRequestOrderDataType

        ''' <summary>
        ''' HCSRequestOrderDataType has the same members as HCARequestOrderDataType, plus
        ''' SignaturePubKeyInfo placed between the encryption key info and PartnerID in member
        ''' order.
        ''' </summary>
        Private authenticationPubKeyInfoField As AuthenticationPubKeyInfoType

        Private encryptionPubKeyInfoField As EncryptionPubKeyInfoType

        Private signaturePubKeyInfoField As SignaturePubKeyInfoType

        Private partnerIDField As String

        Private userIDField As String

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
            Get
                Return Me.authenticationPubKeyInfoField
            End Get
            Set(value As AuthenticationPubKeyInfoType)
                Me.authenticationPubKeyInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
            Get
                Return Me.encryptionPubKeyInfoField
            End Get
            Set(value As EncryptionPubKeyInfoType)
                Me.encryptionPubKeyInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.ebics.org/S002")> _
         Public Property SignaturePubKeyInfo() As SignaturePubKeyInfoType
            Get
                ' SignaturePubKeyInfo is declared in the S002 namespace named on its attribute, so
                ' its element is written and matched there rather than in urn:org:ebics:H005.
                Return Me.signaturePubKeyInfoField
            End Get
            Set(value As SignaturePubKeyInfoType)
                Me.signaturePubKeyInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(value As String)
                Me.partnerIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(value As String)
                Me.userIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                ' As in the other roots, unmatched child elements of the HCS root are kept here
                ' and written back last.
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HIARequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HIARequestOrderDataType

        ''' <summary>
        ''' HIARequestOrderDataType has exactly the members of HCARequestOrderDataType and differs
        ''' only by its root element name. A serializer built for one of these root types rejects
        ''' the other's document with an InvalidOperationException, because the root name is
        ''' checked.
        ''' </summary>
        Private authenticationPubKeyInfoField As AuthenticationPubKeyInfoType

        Private encryptionPubKeyInfoField As EncryptionPubKeyInfoType

        Private partnerIDField As String

        Private userIDField As String

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
            Get
                Return Me.authenticationPubKeyInfoField
            End Get
            Set(value As AuthenticationPubKeyInfoType)
                Me.authenticationPubKeyInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
            Get
                Return Me.encryptionPubKeyInfoField
            End Get
            Set(value As EncryptionPubKeyInfoType)
                Me.encryptionPubKeyInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(value As String)
                Me.partnerIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(value As String)
                Me.userIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("H3KRequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class H3KRequestOrderDataType

        ''' <summary>
        ''' H3KRequestOrderDataType carries certificates rather than bare public keys, and each of
        ''' its three info members derives from CertificateInfoType. It declares no Any member, so
        ''' unknown child elements met while deserializing are dropped and only reported through the
        ''' serializer's UnknownElement event.
        ''' </summary>
        Private signatureCertificateInfoField As SignatureCertificateInfoType

        Private authenticationCertificateInfoField As AuthenticationCertificateInfoType

        Private encryptionCertificateInfoField As EncryptionCertificateInfoType

        Private partnerIDField As String

        Private userIDField As String

        '''<remarks/>
        Public Property SignatureCertificateInfo() As SignatureCertificateInfoType
            Get
                ' The three certificate elements are written in the order signature,
                ' authentication, encryption, before PartnerID and UserID. Each is typed as its
                ' derived class, so no xsi:type is written when the runtime type matches.
                Return Me.signatureCertificateInfoField
            End Get
            Set(value As SignatureCertificateInfoType)
                Me.signatureCertificateInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AuthenticationCertificateInfo() As AuthenticationCertificateInfoType
            Get
                Return Me.authenticationCertificateInfoField
            End Get
            Set(value As AuthenticationCertificateInfoType)
                Me.authenticationCertificateInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EncryptionCertificateInfo() As EncryptionCertificateInfoType
            Get
                Return Me.encryptionCertificateInfoField
            End Get
            Set(value As EncryptionCertificateInfoType)
                Me.encryptionCertificateInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property PartnerID() As String
            Get
                ' A Nothing PartnerID or UserID leaves that element out of the H3K output.
                Return Me.partnerIDField
            End Get
            Set(value As String)
                Me.partnerIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(value As String)
                Me.userIDField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class SignatureCertificateInfoType
        Inherits CertificateInfoType

        ''' <summary>
        ''' SignatureVersion is written after the inherited X509Data and Any content, in the same
        ''' place that the version element takes in the other two certificate subclasses.
        ''' </summary>
        Private signatureVersionField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property SignatureVersion() As String
            Get
                Return Me.signatureVersionField
            End Get
            Set(value As String)
                Me.signatureVersionField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EncryptionCertificateInfoType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticationCertificateInfoType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SignatureCertificateInfoType))> _
    Public Class CertificateInfoType

        ''' <summary>
        ''' CertificateInfoType is the shared base for the three certificate info classes. Its
        ''' XmlInclude attributes register all three subclasses, so an instance of any of them
        ''' placed where CertificateInfoType is declared is written with an xsi:type naming the
        ''' subclass and read back as that subclass.
        ''' </summary>
        Private x509DataField As X509DataType

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#")> _
         Public Property X509Data() As X509DataType
            Get
                ' As in PubKeyInfoType1, X509Data is qualified with the XML Signature namespace.
                Return Me.x509DataField
            End Get
            Set(value As X509DataType)
                Me.x509DataField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class EncryptionCertificateInfoType
        Inherits CertificateInfoType

        ''' <summary>
        ''' EncryptionCertificateInfoType adds only EncryptionVersion, written after the inherited
        ''' certificate content.
        ''' </summary>
        Private encryptionVersionField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property EncryptionVersion() As String
            Get
                Return Me.encryptionVersionField
            End Get
            Set(value As String)
                Me.encryptionVersionField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AuthenticationCertificateInfoType
        Inherits CertificateInfoType

        ''' <summary>
        ''' AuthenticationCertificateInfoType adds only AuthenticationVersion, written after the
        ''' inherited certificate content.
        ''' </summary>
        Private authenticationVersionField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property AuthenticationVersion() As String
            Get
                Return Me.authenticationVersionField
            End Get
            Set(value As String)
                Me.authenticationVersionField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HKDResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HKDResponseOrderDataType

        ''' <summary>
        ''' HKDResponseOrderDataType is the root for HKDResponseOrderData. It holds one PartnerInfo
        ''' element, then any number of UserInfo elements, then unmatched extra elements.
        ''' </summary>
        Private partnerInfoField As PartnerInfoType

        Private userInfoField() As UserInfoType

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property PartnerInfo() As PartnerInfoType
            Get
                Return Me.partnerInfoField
            End Get
            Set(value As PartnerInfoType)
                Me.partnerInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("UserInfo")> _
         Public Property UserInfo() As UserInfoType()
            Get
                ' UserInfo is flattened: each array entry becomes its own UserInfo element
                ' directly under the root, with no wrapping element. For example, two UserInfoType
                ' objects yield two sibling UserInfo elements, and a Nothing array yields none.
                Return Me.userInfoField
            End Get
            Set(value() As UserInfoType)
                ' The array is stored as given and is not copied, so replacing an entry in the
                ' caller's array also changes what this object serializes.
                Me.userInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class PartnerInfoType

        ''' <summary>
        ''' PartnerInfoType groups the partner's address and bank data with repeated AccountInfo and
        ''' OrderInfo elements. On reading, each repeated group is collected into an array in
        ''' document order.
        ''' </summary>
        Private addressInfoField As AddressInfoType

        Private bankInfoField As BankInfoType

        Private accountInfoField() As PartnerInfoTypeAccountInfo

        Private orderInfoField() As AuthOrderInfoType

        '''<remarks/>
        Public Property AddressInfo() As AddressInfoType
            Get
                Return Me.addressInfoField
            End Get
            Set(value As AddressInfoType)
                Me.addressInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property BankInfo() As BankInfoType
            Get
                Return Me.bankInfoField
            End Get
            Set(value As BankInfoType)
                Me.bankInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AccountInfo")> _
         Public Property AccountInfo() As PartnerInfoTypeAccountInfo()
            Get
                ' Each AccountInfo entry is written as its own AccountInfo element, with no
                ' wrapper. Its content combines the inherited AccountType data with
                ' UsageOrderTypes, extra elements and the ID attribute.
                Return Me.accountInfoField
            End Get
            Set(value() As PartnerInfoTypeAccountInfo)
                Me.accountInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("OrderInfo")> _
         Public Property OrderInfo() As AuthOrderInfoType()
            Get
                ' OrderInfo also flattens to repeated OrderInfo elements, one per
                ' AuthOrderInfoType entry, written after all AccountInfo elements.
                Return Me.orderInfoField
            End Get
            Set(value() As AuthOrderInfoType)
                Me.orderInfoField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AddressInfoType

        ''' <summary>
        ''' AddressInfoType keeps address lines as strings. Name, Street, City, Region and Country
        ''' are declared normalizedString and PostCode is declared token; no code here trims or
        ''' checks the text.
        ''' </summary>
        Private nameField As String

        Private streetField As String

        Private postCodeField As String

        Private cityField As String

        Private regionField As String

        Private countryField As String

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
         Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(value As String)
                Me.nameField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
         Public Property Street() As String
            Get
                Return Me.streetField
            End Get
            Set(value As String)
                Me.streetField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property PostCode() As String
            Get
                ' PostCode is the only address element declared as token rather than
                ' normalizedString.
                Return Me.postCodeField
            End Get
            Set(value As String)
                Me.postCodeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
         Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set(value As String)
                Me.cityField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
         Public Property Region() As String
            Get
                Return Me.regionField
            End Get
            Set(value As String)
                Me.regionField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
         Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set(value As String)
                Me.countryField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                ' Extra address elements that the deserializer does not recognise are kept here
                ' and written after Country.
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class BankInfoType

        ''' <summary>
        ''' BankInfoType writes HostID, then one Parameter element per array entry, then any
        ''' unmatched extra elements.
        ''' </summary>
        Private hostIDField As String

        Private parameterField() As Parameter

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property HostID() As String
            Get
                Return Me.hostIDField
            End Get
            Set(value As String)
                Me.hostIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Parameter")> _
         Public Property Parameter() As Parameter()
            Get
                ' Parameter entries are flattened like UserInfo, so each becomes a separate
                ' Parameter element under the bank info element.
                Return Me.parameterField
            End Get
            Set(value() As Parameter)
                Me.parameterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class PartnerInfoTypeAccountInfo
        Inherits AccountType

        ''' <summary>
        ''' PartnerInfoTypeAccountInfo is an anonymous type: it has no named schema type and
        ''' describes only the content of AccountInfo elements. Because it extends AccountType, the
        ''' inherited account, bank code and holder elements are written before UsageOrderTypes and
        ''' Any.
        ''' </summary>
        Private usageOrderTypesField() As RestrictedServiceType

        Private anyField() As System.Xml.XmlElement

        Private idField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Service", IsNullable:=False)> _
         Public Property UsageOrderTypes() As RestrictedServiceType()
            Get
                ' UsageOrderTypes is a wrapped list. The whole array is written inside one
                ' UsageOrderTypes element, with one Service child per entry; for example, two
                ' entries give a single UsageOrderTypes element containing two Service elements.
                ' IsNullable False means no entry is written with xsi:nil.
                Return Me.usageOrderTypesField
            End Get
            Set(value() As RestrictedServiceType)
                Me.usageOrderTypesField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
         Public Property ID() As String
            Get
                ' ID is written as an attribute on the AccountInfo element, not as a child
                ' element; a Nothing ID leaves the attribute out.
                Return Me.idField
            End Get
            Set(value As String)
                Me.idField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreValidationAccountAuthType))> _
    Public Class AccountType

        ''' <summary>
        ''' AccountType holds its account identifier and its bank identifier as Object arrays
        ''' because each may be either of two element types. Items takes AccountNumber or
        ''' NationalAccountNumber values, and Items1 takes BankCode or NationalBankCode values.
        ''' </summary>
        Private itemsField() As Object

        Private items1Field() As Object

        Private accountHolderField As String

        ''' <summary>
        ''' The field starts at EUR to match the DefaultValueAttribute on Currency. The serializer
        ''' omits the Currency attribute whenever the value equals EUR, and on reading, a missing
        ''' attribute leaves this initial EUR in place. For example, Currency set to USD is written
        ''' out, while EUR writes nothing and still reads back as EUR.
        ''' </summary>
        Private currencyField As String = "EUR"

        Private descriptionField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AccountTypeAccountNumber)), _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AccountTypeNationalAccountNumber))> _
        Public Property Items() As Object()
            Get
                ' The runtime type of each entry selects its element name on output. An
                ' AccountTypeAccountNumber becomes AccountNumber, an
                ' AccountTypeNationalAccountNumber becomes NationalAccountNumber, and an object of
                ' any other type makes the serializer throw InvalidOperationException. On input,
                ' entries are created in document order using the class that matches the element
                ' name.
                Return Me.itemsField
            End Get
            Set(value As Object())
                Me.itemsField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AccountTypeBankCode)), _
         System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AccountTypeNationalBankCode))> _
        Public Property Items1() As Object()
            Get
                ' Items1 works the same way for bank codes, mapping AccountTypeBankCode to
                ' BankCode and AccountTypeNationalBankCode to NationalBankCode. Both Object arrays
                ' are written before AccountHolder.
                Return Me.items1Field
            End Get
            Set(value As Object())
                Me.items1Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
         Public Property AccountHolder() As String
            Get
                ' AccountHolder is the only named child element of AccountType; it is omitted when
                ' Nothing.
                Return Me.accountHolderField
            End Get
            Set(value As String)
                Me.accountHolderField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), _
         DefaultValueAttribute("EUR")> _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(value As String)
                Me.currencyField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
         Public Property Description() As String
            Get
                ' Description is written as an attribute of the account element, not as a child
                ' element, and is omitted when Nothing.
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class AccountTypeAccountNumber

        ''' <summary>
        ''' The field starts False to match DefaultValue False, so the international attribute
        ''' appears only when the value is True. An AccountNumber element without the attribute
        ''' reads back as False.
        ''' </summary>
        Private internationalField As Boolean = False

        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(False)> _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
         Public Property Value() As String
            Get
                ' Value is the element's text, and international is its only attribute.
                Return Me.valueField
            End Get
            Set(value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class AccountTypeNationalAccountNumber

        ''' <summary>
        ''' NationalAccountNumber pairs its text with a format attribute. That attribute has no
        ''' default, so a Nothing format is simply left out.
        ''' </summary>
        Private formatField As String

        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
         Public Property format() As String
            Get
                Return Me.formatField
            End Get
            Set(value As String)
                Me.formatField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
         Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class AccountTypeBankCode

        ''' <summary>
        ''' As in AccountTypeAccountNumber, international is written only when True, because the
        ''' initial False equals the declared default.
        ''' </summary>
        Private internationalField As Boolean = False

        Private prefixField As String

        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(False)> _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
         Public Property Prefix() As String
            Get
                ' Prefix is a second attribute of BankCode, beside international, and is omitted
                ' when Nothing.
                Return Me.prefixField
            End Get
            Set(value As String)
                Me.prefixField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
         Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class AccountTypeNationalBankCode

        ''' <summary>
        ''' NationalBankCode has the same shape as NationalAccountNumber: a format attribute plus
        ''' normalizedString text.
        ''' </summary>
        Private formatField As String

        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
         Public Property format() As String
            Get
                Return Me.formatField
            End Get
            Set(value As String)
                Me.formatField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
         Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class PreValidationAccountAuthType
        Inherits AccountType

        ''' <summary>
        ''' PreValidationAccountAuthType extends AccountType with one Amount element, written after
        ''' all inherited account members. The XmlInclude on AccountType lets this subclass stand
        ''' where AccountType is declared, marked with xsi:type.
        ''' </summary>
        Private amountField As AmountType

        '''<remarks/>
        Public Property Amount() As AmountType
            Get
                Return Me.amountField
            End Get
            Set(value As AmountType)
                Me.amountField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AmountType

        ''' <summary>
        ''' The currency default follows the same rule as in AccountType: EUR is omitted on output
        ''' and restored from this initializer on input.
        ''' </summary>
        Private currencyField As String = "EUR"

        Private valueField As Decimal

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), _
         DefaultValueAttribute("EUR")> _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(value As String)
                Me.currencyField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()> _
         Public Property Value() As Decimal
            Get
                ' Value is a Decimal written as the element's text, with a period as the decimal
                ' separator whatever the current culture, so 1234.5 is written as 1234.5. A
                ' Decimal cannot be Nothing and has no DefaultValue here, so an unset amount is
                ' written as 0 rather than omitted.
                Return Me.valueField
            End Get
            Set(value As Decimal)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AuthOrderInfoType

        ''' <summary>
        ''' AuthOrderInfoType describes one permitted order. Its elements are written in the order
        ''' AdminOrderType, Service, Description, NumSigRequired, followed by any unmatched extra
        ''' elements.
        ''' </summary>
        Private adminOrderTypeField As String

        Private serviceField As RestrictedServiceType

        Private descriptionField As String

        ''' <summary>
        ''' NumSigRequired is a String declared as nonNegativeInteger, and its field starts at "0"
        ''' to match DefaultValueAttribute("0"). A value of "0" is therefore omitted on output, and
        ''' an absent element reads back as "0". The comparison with the default is a string
        ''' comparison, so "00" counts as different and is written out.
        ''' </summary>
        Private numSigRequiredField As String = "0"

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
         Public Property AdminOrderType() As String
            Get
                ' AdminOrderType is stored as token text; this class does not check it against any
                ' list of values.
                Return Me.adminOrderTypeField
            End Get
            Set(value As String)
                Me.adminOrderTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
         Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger"), _
         DefaultValueAttribute("0")> _
        Public Property NumSigRequired() As String
            Get
                ' No numeric check is made in this class, so any text assigned to NumSigRequired
                ' is written as it is.
                Return Me.numSigRequiredField
            End Get
            Set(value As String)
                Me.numSigRequiredField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class UserInfoType

        ''' <summary>
        ''' UserInfoType describes one user: a UserID element carrying a Status attribute, a Name,
        ''' repeated Permission elements, and then extras.
        ''' </summary>
        Private userIDField As UserInfoTypeUserID

        Private nameField As String

        Private permissionField() As UserPermissionType

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property UserID() As UserInfoTypeUserID
            Get
                Return Me.userIDField
            End Get
            Set(value As UserInfoTypeUserID)
                Me.userIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
         Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(value As String)
                Me.nameField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Permission")> _
         Public Property Permission() As UserPermissionType()
            Get
                ' Permission flattens like UserInfo, so each array entry becomes a separate
                ' Permission element; a Nothing array writes none.
                Return Me.permissionField
            End Get
            Set(value() As UserPermissionType)
                Me.permissionField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
         Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class UserInfoTypeUserID

        ''' <summary>
        ''' UserInfoTypeUserID is an anonymous type used only for the content of UserID elements:
        ''' Value is the text and Status is an attribute. Status is a String declared as
        ''' nonNegativeInteger with no default, so a Nothing status leaves the attribute out, and
        ''' any assigned text is stored unchecked.
        ''' </summary>
        Private statusField As String

        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
         Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set(value As String)
                Me.statusField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
         Public Property Value() As String
            Get
                ' Value is written as the UserID element's text, declared as a token.
                Return Me.valueField
            End Get
            Set(value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

End Namespace
