' Plain data classes that System.Xml.Serialization maps to elements and attributes in the
' urn:org:ebics:H005 namespace. Each public property only reads or writes its private backing
' field, with no checks or conversions. The attributes on each property choose the XML shape:
' XmlAttribute makes an attribute, XmlText makes the element's text, XmlAnyElement and
' XmlAnyAttribute catch unmatched content, and unmarked properties become child elements. Classes
' nest by reference: BTFParamsTyp and HVZOrderDetailsType hold a RestrictedServiceType, and
' ServiceType carries a MessageType. Schema integer types are kept as strings, so the code never
' parses or range-checks them.
Namespace EBICS_H005
''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BTDParamsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BTUParamsType))>  _
Partial Public MustInherit Class BTFParamsTyp
    
    ''' <summary>
    ''' BTFParamsTyp is MustInherit, so it is never created directly. Its XmlInclude attributes
    ''' register BTDParamsType and BTUParamsType so the serializer can read and write them through a
    ''' BTFParamsTyp reference.
    ''' </summary>
    Private serviceField As RestrictedServiceType
    
    Private signatureFlagField As SignatureFlagType
    
    Private dateRangeField As DateRangeType
    
    ''' <summary>
    ''' With XmlElement("Parameter") on an array, each item becomes its own Parameter element
    ''' directly under this one, with no wrapper element. Nothing or an empty array writes none.
    ''' </summary>
    Private parameterField() As Parameter
    
    ''' <summary>
    ''' Written as the fileName attribute; Nothing leaves the attribute out.
    ''' </summary>
    Private fileNameField As String
    
    '''<remarks/>
    Public Property Service() As RestrictedServiceType
        Get
            Return Me.serviceField
        End Get
        Set
            Me.serviceField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SignatureFlag() As SignatureFlagType
        Get
            Return Me.signatureFlagField
        End Get
        Set
            Me.signatureFlagField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DateRange() As DateRangeType
        Get
            Return Me.dateRangeField
        End Get
        Set
            Me.dateRangeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Parameter")>  _
    Public Property Parameter() As Parameter()
        Get
            ' Returns the stored array itself, not a copy, so changing its items changes this
            ' object.
            Return Me.parameterField
        End Get
        Set
            Me.parameterField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property fileName() As String
        Get
            Return Me.fileNameField
        End Get
        Set
            Me.fileNameField = value
        End Set
    End Property
End Class

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RestrictedServiceType))>  _
Partial Public Class ServiceType
    
    ''' <summary>
    ''' ServiceName, Scope and ServiceOption are plain child elements, and a Nothing value is not
    ''' written.
    ''' </summary>
    Private serviceNameField As String
    
    Private scopeField As String
    
    Private serviceOptionField As String
    
    Private containerField As ContainerFlagType
    
    ''' <summary>
    ''' Holds a MessageType, whose three attributes and text content make up the MsgName element.
    ''' </summary>
    Private msgNameField As MessageType
    
    '''<remarks/>
    Public Property ServiceName() As String
        Get
            Return Me.serviceNameField
        End Get
        Set
            Me.serviceNameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Scope() As String
        Get
            Return Me.scopeField
        End Get
        Set
            Me.scopeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ServiceOption() As String
        Get
            Return Me.serviceOptionField
        End Get
        Set
            Me.serviceOptionField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Container() As ContainerFlagType
        Get
            Return Me.containerField
        End Get
        Set
            Me.containerField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property MsgName() As MessageType
        Get
            Return Me.msgNameField
        End Get
        Set
            Me.msgNameField = value
        End Set
    End Property
End Class

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")>  _
Partial Public Class MessageType
    
    ''' <summary>
    ''' The property is written [variant] because Variant is a reserved word in Visual Basic. The
    ''' XML attribute is still named variant.
    ''' </summary>
    Private variantField As String
    
    Private versionField As String
    
    Private formatField As String
    
    ''' <summary>
    ''' Value is the element's own text content rather than a child element, and it is typed as an
    ''' XML Schema token.
    ''' </summary>
    Private valueField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property [variant]() As String
        Get
            Return Me.variantField
        End Get
        Set
            Me.variantField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property format() As String
        Get
            Return Me.formatField
        End Get
        Set
            Me.formatField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")>  _
Partial Public Class HVTOrderFlagsType
    
    ''' <summary>
    ''' A Boolean attribute with no DefaultValue, so the serializer always writes it, as false when
    ''' never set.
    ''' </summary>
    Private completeOrderDataField As Boolean
    
    ''' <summary>
    ''' fetchLimit and fetchOffset are nonNegativeInteger in XML but are stored as String, and
    ''' nothing here parses or range-checks them. Nothing omits the attribute.
    ''' </summary>
    Private fetchLimitField As String
    
    Private fetchOffsetField As String
    
    ''' <summary>
    ''' On reading, collects every attribute on the element that no other property claims, and
    ''' writes them back on output, so unknown attributes survive a round trip.
    ''' </summary>
    Private anyAttrField() As System.Xml.XmlAttribute
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property completeOrderData() As Boolean
        Get
            Return Me.completeOrderDataField
        End Get
        Set
            Me.completeOrderDataField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
    Public Property fetchLimit() As String
        Get
            Return Me.fetchLimitField
        End Get
        Set
            Me.fetchLimitField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
    Public Property fetchOffset() As String
        Get
            Return Me.fetchOffsetField
        End Get
        Set
            Me.fetchOffsetField = value
        End Set
    End Property
    
    '''<remarks/>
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

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")>  _
Partial Public Class HVZOrderDetailsType
    
    Private serviceField As RestrictedServiceType
    
    ''' <summary>
    ''' OrderID and Currency are token-typed text elements, and the string is stored and returned
    ''' exactly as given.
    ''' </summary>
    Private orderIDField As String
    
    Private dataDigestField As DataDigestType
    
    ''' <summary>
    ''' OrderDataAvailable and OrderDetailsAvailable are Boolean elements with no default, so they
    ''' are always written, as false when unset.
    ''' </summary>
    Private orderDataAvailableField As Boolean
    
    ''' <summary>
    ''' OrderDataSize and TotalOrders keep their XML integer types as strings, so any arithmetic
    ''' needs an explicit parse.
    ''' </summary>
    Private orderDataSizeField As String
    
    Private orderDetailsAvailableField As Boolean
    
    Private totalOrdersField As String
    
    ''' <summary>
    ''' TotalAmount and FirstOrderInfo are nested classes of their own; Nothing leaves the element
    ''' out.
    ''' </summary>
    Private totalAmountField As HVZOrderDetailsTypeTotalAmount
    
    Private currencyField As String
    
    Private firstOrderInfoField As HVZOrderDetailsTypeFirstOrderInfo
    
    Private signingInfoField As HVUSigningInfoType
    
    ''' <summary>
    ''' Each SignerInfoType item becomes a separate SignerInfo element, as Parameter does in
    ''' BTFParamsTyp.
    ''' </summary>
    Private signerInfoField() As SignerInfoType
    
    Private originatorInfoField As HVUOriginatorInfoType
    
    ''' <summary>
    ''' Typed as normalizedString in XML; the property stores the string unchanged.
    ''' </summary>
    Private additionalOrderInfoField As String
    
    ''' <summary>
    ''' Receives child elements that no other property matches and keeps them, so they are written
    ''' back on re-serialization.
    ''' </summary>
    Private anyField() As System.Xml.XmlElement
    
    '''<remarks/>
    Public Property Service() As RestrictedServiceType
        Get
            Return Me.serviceField
        End Get
        Set
            Me.serviceField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property OrderID() As String
        Get
            Return Me.orderIDField
        End Get
        Set
            Me.orderIDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DataDigest() As DataDigestType
        Get
            Return Me.dataDigestField
        End Get
        Set
            Me.dataDigestField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property OrderDataAvailable() As Boolean
        Get
            Return Me.orderDataAvailableField
        End Get
        Set
            Me.orderDataAvailableField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
    Public Property OrderDataSize() As String
        Get
            Return Me.orderDataSizeField
        End Get
        Set
            Me.orderDataSizeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property OrderDetailsAvailable() As Boolean
        Get
            Return Me.orderDetailsAvailableField
        End Get
        Set
            Me.orderDetailsAvailableField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
    Public Property TotalOrders() As String
        Get
            Return Me.totalOrdersField
        End Get
        Set
            Me.totalOrdersField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property TotalAmount() As HVZOrderDetailsTypeTotalAmount
        Get
            Return Me.totalAmountField
        End Get
        Set
            Me.totalAmountField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property Currency() As String
        Get
            Return Me.currencyField
        End Get
        Set
            Me.currencyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property FirstOrderInfo() As HVZOrderDetailsTypeFirstOrderInfo
        Get
            Return Me.firstOrderInfoField
        End Get
        Set
            Me.firstOrderInfoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SigningInfo() As HVUSigningInfoType
        Get
            Return Me.signingInfoField
        End Get
        Set
            Me.signingInfoField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("SignerInfo")>  _
    Public Property SignerInfo() As SignerInfoType()
        Get
            Return Me.signerInfoField
        End Get
        Set
            Me.signerInfoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property OriginatorInfo() As HVUOriginatorInfoType
        Get
            Return Me.originatorInfoField
        End Get
        Set
            Me.originatorInfoField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property AdditionalOrderInfo() As String
        Get
            Return Me.additionalOrderInfoField
        End Get
        Set
            Me.additionalOrderInfoField = value
        End Set
    End Property
    
    '''<remarks/>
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

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:org:ebics:H005")>  _
Partial Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode
    
    ''' <summary>
    ''' The False initializer matches DefaultValue(false). The serializer writes
    ''' international="true" only when the value is True, and when the attribute is absent on
    ''' reading the value stays False.
    ''' </summary>
    Private internationalField As Boolean = False
    
    Private prefixField As String
    
    ''' <summary>
    ''' Text content of the BankCode element, with Prefix as an attribute beside it.
    ''' </summary>
    Private valueField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(),  _
     System.ComponentModel.DefaultValueAttribute(false)>  _
    Public Property international() As Boolean
        Get
            Return Me.internationalField
        End Get
        Set
            Me.internationalField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
    Public Property Prefix() As String
        Get
            Return Me.prefixField
        End Get
        Set
            Me.prefixField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class
End Namespace
