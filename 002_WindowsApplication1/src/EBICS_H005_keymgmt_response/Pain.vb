' Defines the object model that XmlSerializer maps to and from key-management order data in the
' EBICS H005 namespace. The request bodies carry public keys or certificates for authentication,
' encryption and signature. The response body describes a partner, its address, bank parameters,
' accounts and order permissions, and its users. Each class holds private fields behind plain
' get/set properties, so the serialization attributes, not any method logic, decide element names,
' namespaces, text content and which members become XML attributes. A caller either fills a root
' object and serializes it, or deserializes a document and walks the graph down from that root.
' Base classes register their subclasses with XmlInclude, a few constructors preset values that
' match DefaultValue attributes, and Any arrays keep unknown extension elements.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports TurboDLL
Imports System.Math
Imports System.Security.Cryptography.Pkcs


Namespace EBICS_H005_keymgmt_response
    ''' <summary>
    ''' Root object for an HCARequestOrderData document. XmlRoot supplies the element name and
    ''' namespace used when an instance is serialized on its own, and IsNullable False means a
    ''' Nothing root is not written as an xsi:nil element. DebuggerStepThrough makes the debugger
    ''' step over these accessors, as on every class here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HCARequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HCARequestOrderDataType
        ''' <summary>
        ''' None of the backing fields is validated or preset, so an element missing from the input
        ''' simply leaves its field Nothing, and a Nothing field is not written on output.
        ''' </summary>
        Private authenticationPubKeyInfoField As AuthenticationPubKeyInfoType

        Private encryptionPubKeyInfoField As EncryptionPubKeyInfoType

        Private partnerIDField As String

        Private userIDField As String

        ''' <summary>
        ''' Filled only by the serializer through the Any property below; application code normally
        ''' leaves it alone unless it must add extension elements.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' Typed as the concrete subclass rather than PubKeyInfoType1, so the element is read
        ''' straight into an AuthenticationPubKeyInfoType and AuthenticationVersion is reachable
        ''' without a cast.
        ''' </summary>
        Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
            Get
                Return Me.authenticationPubKeyInfoField
            End Get
            Set(ByVal value As AuthenticationPubKeyInfoType)
                Me.authenticationPubKeyInfoField = value
            End Set
        End Property

        Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
            Get
                Return Me.encryptionPubKeyInfoField
            End Get
            Set(ByVal value As EncryptionPubKeyInfoType)
                Me.encryptionPubKeyInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType token maps the value to the XML Schema token type, but the property stays a
        ''' plain String, so this class performs no trimming, whitespace collapsing or length check
        ''' itself.
        ''' </summary>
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
        ''' XmlAnyElement collects child elements that match no other property when reading and
        ''' writes them back unchanged when serializing, so extension content survives a read and
        ''' write cycle.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds an AuthenticationVersion element to the X509Data and Any members it inherits from
    ''' PubKeyInfoType1; XmlSerializer writes the inherited members before this one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AuthenticationPubKeyInfoType
        Inherits PubKeyInfoType1

        Private authenticationVersionField As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property AuthenticationVersion() As String
            Get
                Return Me.authenticationVersionField
            End Get
            Set(ByVal value As String)
                Me.authenticationVersionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The class name ends in 1 but TypeName maps it to the schema type PubKeyInfoType, which is
    ''' the name that appears in xsi:type. The two XmlInclude entries register the encryption and
    ''' authentication subclasses, so an instance of either held by a base-typed reference can be
    ''' written with xsi:type and read back as the right subclass.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PubKeyInfoType", [Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EncryptionPubKeyInfoType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticationPubKeyInfoType))> _
    Public Class PubKeyInfoType1
        Private x509DataField As X509DataType

        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' This child is qualified with the XML Signature namespace rather than the H005 namespace,
        ''' both when writing and when matching on read; an X509Data element placed in the H005
        ''' namespace will not fill this property.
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

        ''' <summary>
        ''' Shared by both subclasses; their version elements are separate named properties, so a
        ''' recognised version element is bound there and does not land in this array.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same shape as AuthenticationPubKeyInfoType but with EncryptionVersion. Any further key-info
    ''' subclass must also be added to the XmlInclude list on PubKeyInfoType1 before it can be
    ''' written through a base-typed reference.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class EncryptionPubKeyInfoType
        Inherits PubKeyInfoType1

        Private encryptionVersionField As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property EncryptionVersion() As String
            Get
                Return Me.encryptionVersionField
            End Get
            Set(ByVal value As String)
                Me.encryptionVersionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root for HCSRequestOrderData: like the HCA and HIA bodies but with a third key,
    ''' SignaturePubKeyInfo, so authentication, encryption and signature keys travel in one
    ''' document.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HCSRequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HCSRequestOrderDataType
        Private authenticationPubKeyInfoField As AuthenticationPubKeyInfoType

        Private encryptionPubKeyInfoField As EncryptionPubKeyInfoType

        Private signaturePubKeyInfoField As SignaturePubKeyInfoType

        Private partnerIDField As String

        Private userIDField As String

        Private anyField() As System.Xml.XmlElement

        Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
            Get
                Return Me.authenticationPubKeyInfoField
            End Get
            Set(ByVal value As AuthenticationPubKeyInfoType)
                Me.authenticationPubKeyInfoField = value
            End Set
        End Property

        Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
            Get
                Return Me.encryptionPubKeyInfoField
            End Get
            Set(ByVal value As EncryptionPubKeyInfoType)
                Me.encryptionPubKeyInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the other two keys, this element is qualified with the EBICS S002 namespace
        ''' instead of H005, so it is written and matched under that namespace; an S002 element must
        ''' be present for this property to be filled on read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.ebics.org/S002")> _
        Public Property SignaturePubKeyInfo() As SignaturePubKeyInfoType
            Get
                Return Me.signaturePubKeyInfoField
            End Get
            Set(ByVal value As SignaturePubKeyInfoType)
                Me.signaturePubKeyInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Same token mapping as the other identifier properties; the value is passed through as
        ''' given.
        ''' </summary>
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
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root for HIARequestOrderData. Its members and layout match HCARequestOrderDataType exactly
    ''' and only the root element name differs, so each needs its own class to carry its own XmlRoot
    ''' name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HIARequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HIARequestOrderDataType
        Private authenticationPubKeyInfoField As AuthenticationPubKeyInfoType

        Private encryptionPubKeyInfoField As EncryptionPubKeyInfoType

        Private partnerIDField As String

        Private userIDField As String

        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' Like the HCA root, typed as the concrete subclass so no xsi:type is needed for this
        ''' element.
        ''' </summary>
        Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
            Get
                Return Me.authenticationPubKeyInfoField
            End Get
            Set(ByVal value As AuthenticationPubKeyInfoType)
                Me.authenticationPubKeyInfoField = value
            End Set
        End Property

        Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
            Get
                Return Me.encryptionPubKeyInfoField
            End Get
            Set(ByVal value As EncryptionPubKeyInfoType)
                Me.encryptionPubKeyInfoField = value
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
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root for H3KRequestOrderData: carries certificates instead of bare public keys, one each for
    ''' signature, authentication and encryption, plus PartnerID and UserID. Unlike the other
    ''' request roots it has no Any property, so unknown child elements in a document that is read
    ''' are skipped and are missing when the object is serialized again.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("H3KRequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class H3KRequestOrderDataType
        Private signatureCertificateInfoField As SignatureCertificateInfoType

        Private authenticationCertificateInfoField As AuthenticationCertificateInfoType

        Private encryptionCertificateInfoField As EncryptionCertificateInfoType

        Private partnerIDField As String

        Private userIDField As String

        ''' <summary>
        ''' Each certificate property is typed as its concrete subclass, so the serializer reads the
        ''' element straight into that class and writes no xsi:type when the value is exactly that
        ''' class.
        ''' </summary>
        Public Property SignatureCertificateInfo() As SignatureCertificateInfoType
            Get
                Return Me.signatureCertificateInfoField
            End Get
            Set(ByVal value As SignatureCertificateInfoType)
                Me.signatureCertificateInfoField = value
            End Set
        End Property

        Public Property AuthenticationCertificateInfo() As AuthenticationCertificateInfoType
            Get
                Return Me.authenticationCertificateInfoField
            End Get
            Set(ByVal value As AuthenticationCertificateInfoType)
                Me.authenticationCertificateInfoField = value
            End Set
        End Property

        Public Property EncryptionCertificateInfo() As EncryptionCertificateInfoType
            Get
                Return Me.encryptionCertificateInfoField
            End Get
            Set(ByVal value As EncryptionCertificateInfoType)
                Me.encryptionCertificateInfoField = value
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
    End Class

    ''' <summary>
    ''' Certificate counterpart of the key-info subclasses: inherits X509Data and Any from
    ''' CertificateInfoType and adds a SignatureVersion element written after them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class SignatureCertificateInfoType
        Inherits CertificateInfoType

        Private signatureVersionField As String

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
    ''' Base for the three certificate-info classes. The XmlInclude entries must name every
    ''' subclass; an instance of an unlisted subclass assigned to a CertificateInfoType member
    ''' cannot be serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EncryptionCertificateInfoType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticationCertificateInfoType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SignatureCertificateInfoType))> _
    Public Class CertificateInfoType
        Private x509DataField As X509DataType

        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' As in PubKeyInfoType1, qualified with the XML Signature namespace, so the certificate
        ''' data sits in a different namespace from its H005 parent element.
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

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the encryption certificate together with its EncryptionVersion; the inherited X509Data
    ''' and Any members come first in the output.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class EncryptionCertificateInfoType
        Inherits CertificateInfoType

        Private encryptionVersionField As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property EncryptionVersion() As String
            Get
                Return Me.encryptionVersionField
            End Get
            Set(ByVal value As String)
                Me.encryptionVersionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the authentication certificate together with its AuthenticationVersion, following the
    ''' same pattern as the other two certificate classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AuthenticationCertificateInfoType
        Inherits CertificateInfoType

        Private authenticationVersionField As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property AuthenticationVersion() As String
            Get
                Return Me.authenticationVersionField
            End Get
            Set(ByVal value As String)
                Me.authenticationVersionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root for HKDResponseOrderData, the response side of this model: one PartnerInfo followed by
    ''' any number of UserInfo entries and optional extension elements. Reading a response means
    ''' deserializing this root, then walking PartnerInfo for address, bank data, accounts and order
    ''' permissions, and UserInfo for each user.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HKDResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HKDResponseOrderDataType
        Private partnerInfoField As PartnerInfoType

        ''' <summary>
        ''' One slot per UserInfo element in the document, in document order.
        ''' </summary>
        Private userInfoField() As UserInfoType

        Private anyField() As System.Xml.XmlElement

        Public Property PartnerInfo() As PartnerInfoType
            Get
                Return Me.partnerInfoField
            End Get
            Set(ByVal value As PartnerInfoType)
                Me.partnerInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array property writes each entry as a sibling UserInfo element with no
        ''' wrapper element, and on reading gathers the UserInfo siblings into the array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UserInfo")> _
        Public Property UserInfo() As UserInfoType()
            Get
                Return Me.userInfoField
            End Get
            Set(ByVal value() As UserInfoType)
                Me.userInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Groups the partner's address, bank data, accounts and authorised orders. AccountInfo and
    ''' OrderInfo are flat repeated elements like UserInfo. There is no Any property here, so
    ''' unknown children of PartnerInfo are not preserved.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class PartnerInfoType
        Private addressInfoField As AddressInfoType

        Private bankInfoField As BankInfoType

        Private accountInfoField() As PartnerInfoTypeAccountInfo

        Private orderInfoField() As AuthOrderInfoType

        Public Property AddressInfo() As AddressInfoType
            Get
                Return Me.addressInfoField
            End Get
            Set(ByVal value As AddressInfoType)
                Me.addressInfoField = value
            End Set
        End Property

        Public Property BankInfo() As BankInfoType
            Get
                Return Me.bankInfoField
            End Get
            Set(ByVal value As BankInfoType)
                Me.bankInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Each entry is a PartnerInfoTypeAccountInfo, which extends AccountType with usage
        ''' restrictions and an ID attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountInfo")> _
        Public Property AccountInfo() As PartnerInfoTypeAccountInfo()
            Get
                Return Me.accountInfoField
            End Get
            Set(ByVal value() As PartnerInfoTypeAccountInfo)
                Me.accountInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated OrderInfo siblings, one per order type the partner is permitted to use.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OrderInfo")> _
        Public Property OrderInfo() As AuthOrderInfoType()
            Get
                Return Me.orderInfoField
            End Get
            Set(ByVal value() As AuthOrderInfoType)
                Me.orderInfoField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Postal address of the partner. Name, Street, City, Region and Country map to
    ''' normalizedString while PostCode maps to token; all of them remain plain Strings, so no
    ''' whitespace rules are applied by this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AddressInfoType
        Private nameField As String

        Private streetField As String

        Private postCodeField As String

        Private cityField As String

        Private regionField As String

        Private countryField As String

        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property Street() As String
            Get
                Return Me.streetField
            End Get
            Set(ByVal value As String)
                Me.streetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property PostCode() As String
            Get
                Return Me.postCodeField
            End Get
            Set(ByVal value As String)
                Me.postCodeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set(ByVal value As String)
                Me.cityField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property Region() As String
            Get
                Return Me.regionField
            End Get
            Set(ByVal value As String)
                Me.regionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set(ByVal value As String)
                Me.countryField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Bank-side data for the partner: the HostID token, a flat list of Parameter elements and
    ''' optional extension elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class BankInfoType
        Private hostIDField As String

        Private parameterField() As Parameter

        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property HostID() As String
            Get
                Return Me.hostIDField
            End Get
            Set(ByVal value As String)
                Me.hostIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated Parameter siblings with no wrapper element; the element name is fixed to
        ''' Parameter by the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Parameter")> _
        Public Property Parameter() As Parameter()
            Get
                Return Me.parameterField
            End Get
            Set(ByVal value() As Parameter)
                Me.parameterField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' AnonymousType True means the schema defines this type inline inside its AccountInfo element
    ''' rather than as a named type. It inherits the account members and the EUR currency default
    ''' from AccountType and adds the allowed services, extension elements and an ID attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class PartnerInfoTypeAccountInfo
        Inherits AccountType

        Private usageOrderTypesField() As RestrictedServiceType

        Private anyField() As System.Xml.XmlElement

        Private idField As String

        ''' <summary>
        ''' With no XmlElement attribute, the array is written inside a UsageOrderTypes wrapper
        ''' element, and XmlArrayItem names each child Service. IsNullable False means no xsi:nil
        ''' element is written for a Nothing entry.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Service", IsNullable:=False)> _
        Public Property UsageOrderTypes() As RestrictedServiceType()
            Get
                Return Me.usageOrderTypesField
            End Get
            Set(ByVal value() As RestrictedServiceType)
                Me.usageOrderTypesField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute of the AccountInfo element rather than as a child element; a
        ''' Nothing value omits the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Common account description used by AccountInfo and, through XmlInclude, by
    ''' PreValidationAccountAuthType. Each account carries its number in Items and its bank code in
    ''' Items1, each a choice between an international and a national form, plus holder, currency
    ''' and description.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreValidationAccountAuthType))> _
    Public Class AccountType
        Private itemsField() As Object

        Private items1Field() As Object

        Private accountHolderField As String

        Private currencyField As String

        Private descriptionField As String

        ''' <summary>
        ''' Presets Currency to EUR to match its DefaultValue: an account read from a document
        ''' without a Currency attribute then still reports EUR, and while the value is EUR the
        ''' serializer omits the attribute.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.currencyField = "EUR"
        End Sub

        ''' <summary>
        ''' Two XmlElement attributes turn this into an element choice. The serializer picks the
        ''' element name from each entry's runtime type, so an AccountTypeAccountNumber is written
        ''' as AccountNumber and an AccountTypeNationalAccountNumber as NationalAccountNumber, and
        ''' reading maps each name back to its class. Entries of any other type cannot be
        ''' serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AccountTypeAccountNumber)), _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AccountTypeNationalAccountNumber))> _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value() As Object)
                Me.itemsField = value
            End Set
        End Property

        ''' <summary>
        ''' Same choice mechanism for the bank code: AccountTypeBankCode becomes BankCode and
        ''' AccountTypeNationalBankCode becomes NationalBankCode. The 1 suffix only separates the
        ''' property from Items; the XML names come from the attributes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AccountTypeBankCode)), _
         System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AccountTypeNationalBankCode))> _
        Public Property Items1() As Object()
            Get
                Return Me.items1Field
            End Get
            Set(ByVal value() As Object)
                Me.items1Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property AccountHolder() As String
            Get
                Return Me.accountHolderField
            End Get
            Set(ByVal value As String)
                Me.accountHolderField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute. DefaultValue EUR tells the serializer to skip the attribute
        ''' when the value equals EUR, so an account in EUR appears without a Currency attribute,
        ''' while one set to CHF is written with Currency CHF.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), _
         System.ComponentModel.DefaultValueAttribute("EUR")> _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(ByVal value As String)
                Me.currencyField = value
            End Set
        End Property

        ''' <summary>
        ''' An attribute of type normalizedString; with no default, a Nothing description is simply
        ''' omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Content of an AccountNumber element: the number itself as the element text plus an
    ''' international flag attribute. For example, a number flagged international serializes as an
    ''' AccountNumber element with international set to true and the number as its text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class AccountTypeAccountNumber
        Private internationalField As Boolean

        Private valueField As String

        ''' <summary>
        ''' Sets international to False, matching DefaultValue False: a False flag is never written,
        ''' and an element without the attribute reads back as False. A Boolean field already starts
        ''' as False, so this only restates that default.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.internationalField = False
        End Sub

        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(False)> _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText makes the value the element's text content rather than a child element, which
        ''' lets it sit alongside the international attribute on the same element.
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

    ''' <summary>
    ''' National form of the account number: free text mapped to normalizedString with a format
    ''' attribute describing it. Unlike AccountNumber it has no international flag and no preset
    ''' default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class AccountTypeNationalAccountNumber
        Private formatField As String

        Private valueField As String

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property format() As String
            Get
                Return Me.formatField
            End Get
            Set(ByVal value As String)
                Me.formatField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Bank code element: text value, an international flag that defaults to False in the same way
    ''' as in AccountTypeAccountNumber, and a Prefix attribute that is omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class AccountTypeBankCode
        Private internationalField As Boolean

        Private prefixField As String

        Private valueField As String

        Public Sub New()
            MyBase.New()
            Me.internationalField = False
        End Sub

        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(False)> _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property Prefix() As String
            Get
                Return Me.prefixField
            End Get
            Set(ByVal value As String)
                Me.prefixField = value
            End Set
        End Property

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

    ''' <summary>
    ''' National form of the bank code, mirroring AccountTypeNationalAccountNumber: text content
    ''' plus a format attribute, with no defaults.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class AccountTypeNationalBankCode
        Private formatField As String

        Private valueField As String

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property format() As String
            Get
                Return Me.formatField
            End Get
            Set(ByVal value As String)
                Me.formatField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An account plus an Amount. Because AccountType lists it in XmlInclude, an instance held in a
    ''' member typed AccountType is written with xsi:type naming this type and read back as this
    ''' class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class PreValidationAccountAuthType
        Inherits AccountType

        Private amountField As AmountType

        Public Property Amount() As AmountType
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As AmountType)
                Me.amountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An amount as element text with a Currency attribute. As in AccountType, the constructor
    ''' presets EUR to match DefaultValue, so an amount of 12.50 in EUR is written with no Currency
    ''' attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AmountType
        Private currencyField As String

        Private valueField As Decimal

        Public Sub New()
            MyBase.New()
            Me.currencyField = "EUR"
        End Sub

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), _
         System.ComponentModel.DefaultValueAttribute("EUR")> _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(ByVal value As String)
                Me.currencyField = value
            End Set
        End Property

        ''' <summary>
        ''' Decimal avoids binary rounding, so a text of 12.50 reads back as exactly 12.50; the
        ''' serializer converts it in the invariant XML decimal form, independent of the machine
        ''' culture.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Decimal)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One order type the partner may submit: the admin order type token, the service it covers, a
    ''' description and the number of signatures it needs, plus extension elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class AuthOrderInfoType
        Private adminOrderTypeField As String

        Private serviceField As RestrictedServiceType

        Private descriptionField As String

        Private numSigRequiredField As String

        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' Presets NumSigRequired to the text 0 so it equals its DefaultValue: an order needing no
        ''' signatures is written without the element, and a missing element reads back as 0.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.numSigRequiredField = "0"
        End Sub

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property AdminOrderType() As String
            Get
                Return Me.adminOrderTypeField
            End Get
            Set(ByVal value As String)
                Me.adminOrderTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Same RestrictedServiceType that UsageOrderTypes lists for accounts, here as a single
        ''' child element.
        ''' </summary>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' A String can hold nonNegativeInteger values of any size without overflow. The comparison
        ''' with DefaultValue is on text, so a value of 00 is not treated as the default and is
        ''' written out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger"), _
         System.ComponentModel.DefaultValueAttribute("0")> _
        Public Property NumSigRequired() As String
            Get
                Return Me.numSigRequiredField
            End Get
            Set(ByVal value As String)
                Me.numSigRequiredField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One user in the HKD response: an identifier with its status, a display name, repeated
    ''' Permission elements and extension elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class UserInfoType
        Private userIDField As UserInfoTypeUserID

        Private nameField As String

        Private permissionField() As UserPermissionType

        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' Unlike the request roots, where UserID is a plain token String, here it is an object
        ''' because the element also carries a Status attribute.
        ''' </summary>
        Public Property UserID() As UserInfoTypeUserID
            Get
                Return Me.userIDField
            End Get
            Set(ByVal value As UserInfoTypeUserID)
                Me.userIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        ''' <summary>
        ''' Flat list of Permission siblings with no wrapper element, one entry per permission
        ''' granted to this user.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Permission")> _
        Public Property Permission() As UserPermissionType()
            Get
                Return Me.permissionField
            End Get
            Set(ByVal value() As UserPermissionType)
                Me.permissionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' UserID element with the identifier as token text and a Status attribute, again an anonymous
    ''' schema type defined inline in its parent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class UserInfoTypeUserID
        Private statusField As String

        Private valueField As String

        ''' <summary>
        ''' Maps to nonNegativeInteger but is kept as a String with no default; a Nothing status
        ''' omits the attribute, and no numeric check happens in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As String)
                Me.statusField = value
            End Set
        End Property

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
