' Maps the EBICS H005 key-management request XML onto plain objects that
' System.Xml.Serialization.XmlSerializer reads and writes, with ebicsNoPubKeyDigestsRequest and
' ebicsUnsignedRequest as the two root elements declared here. Each root holds a header, made of a
' static part typed by a StaticHeaderBaseType subclass, a mutable part of EmptyMutableHeaderType
' and an authenticate attribute, along with a body and Version and Revision attributes. Some
' getters create their child object on first read, so callers can fill nested values without
' building the parents first, and the serializer then writes those elements even when they are
' left empty. Other getters return Nothing until set, and an unset child is left out of the
' output.
Namespace EBICS_H005_keymgmt_request
''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(UnsignedRequestStaticHeaderType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NoPubKeyDigestsRequestStaticHeaderType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(UnsecuredRequestStaticHeaderType))> _
Public MustInherit Class StaticHeaderBaseType

    ''' <summary>
    ''' Abstract shared shape of every static header; the XmlInclude list on the class lets the
    ''' serializer accept the three named derived types wherever this base is expected and mark them
    ''' with xsi:type. Like the other plain String fields, HostID stays Nothing until set, and a
    ''' Nothing element is omitted on write.
    ''' </summary>
    Private hostIDField As String

    ''' <summary>
    ''' Nonce has no DataType, so its text is written and read exactly as given, with no encoding or
    ''' length check in this class.
    ''' </summary>
    Private nonceField As String

    ''' <summary>
    ''' Timestamp is kept as a String with no DataType, so no date parsing or formatting happens
    ''' here; the caller must supply text in the form the schema expects.
    ''' </summary>
    Private timestampField As String

    Private partnerIDField As String

    Private userIDField As String

    Private systemIDField As String

    ''' <summary>
    ''' Backing field for Product; the getter replaces Nothing with a new ProductElementType.
    ''' </summary>
    Private productField As ProductElementType

    ''' <summary>
    ''' Backing field for OrderDetails, typed as the unsecured variant and filled on first read like
    ''' Product.
    ''' </summary>
    Private orderDetailsField As UnsecuredReqOrderDetailsType

    Private securityMediumField As String

    ''' <summary>
    ''' Receives, through XmlAnyElement, any child elements of the static header that match no named
    ''' property, and writes them back out when set; Nothing writes none.
    ''' </summary>
    Private anyField() As System.Xml.XmlElement

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Property HostID() As String
        Get
            Return Me.hostIDField
        End Get
        Set(ByVal value As String)
            Me.hostIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Nonce() As String
        Get
            Return Me.nonceField
        End Get
        Set(ByVal value As String)
            Me.nonceField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Timestamp() As String
        Get
            Return Me.timestampField
        End Get
        Set(ByVal value As String)
            Me.timestampField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Property PartnerID() As String
        Get
            Return Me.partnerIDField
        End Get
        Set(ByVal value As String)
            Me.partnerIDField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Property UserID() As String
        Get
            Return Me.userIDField
        End Get
        Set(ByVal value As String)
            Me.userIDField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Property SystemID() As String
        Get
            Return Me.systemIDField
        End Get
        Set(ByVal value As String)
            Me.systemIDField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property Product() As ProductElementType
        Get
            ' Because the serializer itself calls this getter while writing, a Product set to
            ' Nothing is replaced by an empty one first, so the IsNullable nil form does not
            ' appear in output.
            If (Me.productField Is Nothing) Then
                Me.productField = New ProductElementType
            End If
            Return Me.productField
        End Get
        Set(ByVal value As ProductElementType)
            Me.productField = value
        End Set
    End Property

    '''<remarks/>
    Public Property OrderDetails() As UnsecuredReqOrderDetailsType
        Get
            ' Same lazy creation as Product: OrderDetails is always present when the header is
            ' written, empty if the caller set nothing.
            If (Me.orderDetailsField Is Nothing) Then
                Me.orderDetailsField = New UnsecuredReqOrderDetailsType
            End If
            Return Me.orderDetailsField
        End Get
        Set(ByVal value As UnsecuredReqOrderDetailsType)
            Me.orderDetailsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SecurityMedium() As String
        Get
            Return Me.securityMediumField
        End Get
        Set(ByVal value As String)
            Me.securityMediumField = value
        End Set
    End Property

    '''<remarks/>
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(UnsignedReqOrderDetailsType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NoPubKeyDigestsReqOrderDetailsType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(UnsecuredReqOrderDetailsType))> _
Public MustInherit Class OrderDetailsType

    ''' <summary>
    ''' AdminOrderType is the only member of the abstract order-details base; each type in the
    ''' class's XmlInclude list inherits it, and the token DataType marks it as a schema token.
    ''' </summary>
    Private adminOrderTypeField As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Property AdminOrderType() As String
        Get
            Return Me.adminOrderTypeField
        End Get
        Set(ByVal value As String)
            Me.adminOrderTypeField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
Public Class EmptyMutableHeaderType

    ''' <summary>
    ''' Any is the only content of the mutable header, so an instance left at Nothing serializes as
    ''' an empty element, while unknown children read from input are kept here and written back.
    ''' </summary>
    Private anyField() As System.Xml.XmlElement

    '''<remarks/>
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
Public Class ebicsUnsecuredRequestBody

    ''' <summary>
    ''' Anonymous type, so it carries no schema type name of its own and appears only as the body
    ''' element content.
    ''' </summary>
    Private dataTransferField As ebicsUnsecuredRequestBodyDataTransfer

    '''<remarks/>
    Public Property DataTransfer() As ebicsUnsecuredRequestBodyDataTransfer
        Get
            ' Creating DataTransfer on first read lets a caller assign body.DataTransfer.OrderData
            ' in one chain without building the intermediate object.
            If (Me.dataTransferField Is Nothing) Then
                Me.dataTransferField = New ebicsUnsecuredRequestBodyDataTransfer
            End If
            Return Me.dataTransferField
        End Get
        Set(ByVal value As ebicsUnsecuredRequestBodyDataTransfer)
            Me.dataTransferField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
Public Class ebicsUnsecuredRequestBodyDataTransfer

    Private orderDataField As ebicsUnsecuredRequestBodyDataTransferOrderData

    '''<remarks/>
    Public Property OrderData() As ebicsUnsecuredRequestBodyDataTransferOrderData
        Get
            ' OrderData is created on first read in the same way, so writing an unsecured body
            ' always emits the full DataTransfer and OrderData nesting.
            If (Me.orderDataField Is Nothing) Then
                Me.orderDataField = New ebicsUnsecuredRequestBodyDataTransferOrderData
            End If
            Return Me.orderDataField
        End Get
        Set(ByVal value As ebicsUnsecuredRequestBodyDataTransferOrderData)
            Me.orderDataField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005"), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
Public Class ebicsNoPubKeyDigestsRequest

    ''' <summary>
    ''' The header field is filled on first read, while AuthSignature and body are not and must be
    ''' assigned by the caller.
    ''' </summary>
    Private headerField As ebicsNoPubKeyDigestsRequestHeader

    ''' <summary>
    ''' Stays Nothing until assigned, and a Nothing signature element is omitted on write.
    ''' </summary>
    Private authSignatureField As SignatureType

    ''' <summary>
    ''' The body is not created on read; if it is never assigned, the request is written without a
    ''' body element.
    ''' </summary>
    Private bodyField As ebicsNoPubKeyDigestsRequestBody

    ''' <summary>
    ''' Version is written as an attribute of the root element; Nothing leaves the attribute out.
    ''' </summary>
    Private versionField As String

    ''' <summary>
    ''' Revision is held as a String although marked positiveInteger, so this class does no numeric
    ''' check and the value is written exactly as set.
    ''' </summary>
    Private revisionField As String

    '''<remarks/>
    Public Property header() As ebicsNoPubKeyDigestsRequestHeader
        Get
            ' Lazy creation here also builds the static part on demand through the header's own
            ' getter, so header.static.HostID can be set on a fresh request.
            If (Me.headerField Is Nothing) Then
                Me.headerField = New ebicsNoPubKeyDigestsRequestHeader
            End If
            Return Me.headerField
        End Get
        Set(ByVal value As ebicsNoPubKeyDigestsRequestHeader)
            Me.headerField = value
        End Set
    End Property

    '''<remarks/>
    Public Property AuthSignature() As SignatureType
        Get
            Return Me.authSignatureField
        End Get
        Set(ByVal value As SignatureType)
            Me.authSignatureField = value
        End Set
    End Property

    '''<remarks/>
    Public Property body() As ebicsNoPubKeyDigestsRequestBody
        Get
            Return Me.bodyField
        End Get
        Set(ByVal value As ebicsNoPubKeyDigestsRequestBody)
            Me.bodyField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set(ByVal value As String)
            Me.versionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")> _
    Public Property Revision() As String
        Get
            Return Me.revisionField
        End Get
        Set(ByVal value As String)
            Me.revisionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Property XSDSchemaLocation() As String
        Get
            ' The setter discards its value, so every write carries this fixed text as
            ' xsi:schemaLocation and any value read from input is dropped.
            Return "urn:org:ebics:H005 ebics_keymgmt_request_H005.xsd"
        End Get
        Set(ByVal value As String)

        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
Public Class ebicsNoPubKeyDigestsRequestHeader

    Private staticField As NoPubKeyDigestsRequestStaticHeaderType

    Private mutableField As EmptyMutableHeaderType

    ''' <summary>
    ''' With no DefaultValue attribute and no Specified member, the serializer writes authenticate
    ''' on every header: "true" by default, "false" only when the caller clears it.
    ''' </summary>
    Private authenticateField As Boolean = True

    ''' <summary>
    ''' The field initializer runs as part of this constructor, so authenticate starts True both for
    ''' new headers and for ones the serializer builds from input that lacks the attribute.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    '''<remarks/>
    Public Property [static]() As NoPubKeyDigestsRequestStaticHeaderType
        Get
            ' Replaces Nothing with a new NoPubKeyDigestsRequestStaticHeaderType, so the static
            ' element is always written for this request kind.
            If (Me.staticField Is Nothing) Then
                Me.staticField = New NoPubKeyDigestsRequestStaticHeaderType
            End If
            Return Me.staticField
        End Get
        Set(ByVal value As NoPubKeyDigestsRequestStaticHeaderType)
            Me.staticField = value
        End Set
    End Property

    '''<remarks/>
    Public Property mutable() As EmptyMutableHeaderType
        Get
            ' The mutable part is not created on read; unless assigned, the mutable element is
            ' left out.
            Return Me.mutableField
        End Get
        Set(ByVal value As EmptyMutableHeaderType)
            Me.mutableField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.authenticateField
        End Get
        Set(ByVal value As Boolean)
            Me.authenticateField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005"), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
Public Class ebicsUnsignedRequest

    ''' <summary>
    ''' Unlike ebicsNoPubKeyDigestsRequest, no getter in this root creates its child, and no
    ''' schemaLocation attribute is emitted, so header and body must both be assigned before
    ''' writing.
    ''' </summary>
    Private headerField As ebicsUnsignedRequestHeader

    Private bodyField As ebicsUnsignedRequestBody

    Private versionField As String

    ''' <summary>
    ''' Revision is kept as text with the same positiveInteger marking as the other root and no
    ''' numeric check here.
    ''' </summary>
    Private revisionField As String

    '''<remarks/>
    Public Property header() As ebicsUnsignedRequestHeader
        Get
            Return Me.headerField
        End Get
        Set(ByVal value As ebicsUnsignedRequestHeader)
            Me.headerField = value
        End Set
    End Property

    '''<remarks/>
    Public Property body() As ebicsUnsignedRequestBody
        Get
            Return Me.bodyField
        End Get
        Set(ByVal value As ebicsUnsignedRequestBody)
            Me.bodyField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set(ByVal value As String)
            Me.versionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")> _
    Public Property Revision() As String
        Get
            Return Me.revisionField
        End Get
        Set(ByVal value As String)
            Me.revisionField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
Public Class ebicsUnsignedRequestHeader

    Private staticField As UnsignedRequestStaticHeaderType

    Private mutableField As EmptyMutableHeaderType

    ''' <summary>
    ''' Same default as the other header: authenticate is written as "true" unless the caller sets
    ''' it to False.
    ''' </summary>
    Private authenticateField As Boolean = True

    Public Sub New()
        MyBase.New()
    End Sub

    '''<remarks/>
    Public Property [static]() As UnsignedRequestStaticHeaderType
        Get
            ' Not created on read, so a header whose static part is never assigned is written
            ' without a static element.
            Return Me.staticField
        End Get
        Set(ByVal value As UnsignedRequestStaticHeaderType)
            Me.staticField = value
        End Set
    End Property

    '''<remarks/>
    Public Property mutable() As EmptyMutableHeaderType
        Get
            ' Same as the other header: Nothing here drops the mutable element on write.
            Return Me.mutableField
        End Get
        Set(ByVal value As EmptyMutableHeaderType)
            Me.mutableField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.authenticateField
        End Get
        Set(ByVal value As Boolean)
            Me.authenticateField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
Public Class ebicsUnsignedRequestBodyDataTransfer

    ''' <summary>
    ''' Both SignatureData and OrderData stay Nothing until assigned, and each one left at Nothing
    ''' is omitted from the written DataTransfer element.
    ''' </summary>
    Private signatureDataField As ebicsUnsignedRequestBodyDataTransferSignatureData

    Private orderDataField As ebicsUnsignedRequestBodyDataTransferOrderData

    '''<remarks/>
    Public Property SignatureData() As ebicsUnsignedRequestBodyDataTransferSignatureData
        Get
            Return Me.signatureDataField
        End Get
        Set(ByVal value As ebicsUnsignedRequestBodyDataTransferSignatureData)
            Me.signatureDataField = value
        End Set
    End Property

    '''<remarks/>
    Public Property OrderData() As ebicsUnsignedRequestBodyDataTransferOrderData
        Get
            Return Me.orderDataField
        End Get
        Set(ByVal value As ebicsUnsignedRequestBodyDataTransferOrderData)
            Me.orderDataField = value
        End Set
    End Property
End Class
End Namespace
