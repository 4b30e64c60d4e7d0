' Maps XML in the urn:org:ebics:H005 namespace onto plain .NET objects so that
' System.Xml.Serialization.XmlSerializer can read and write it. Seven classes carry an XmlRoot
' attribute and can stand as a document's top element: the HVU and HVZ response order data, the
' bank signature data, and the HVD, HVE, HVS and HVT order parameters. The remaining classes are
' nested elements reached through their properties. When reading, the serializer creates each
' object and fills it through the property setters; when writing, it walks the same tree through
' the getters. Each instance keeps its state only in its own backing fields, and no member
' validates, converts or cross-checks values. HVU and HVZ order details both reuse
' HVUSigningInfoType and HVUOriginatorInfoType, so a change to either of those classes alters both
' response documents.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml
Imports System.Xml.Serialization

Namespace EBICS_H005_keymgmt_response
    
    ''' <summary>
    ''' An element with no named schema type that holds a bank code as text, with role, description
    ''' and format attributes. Because AnonymousType is true, the serializer never names this class
    ''' in an xsi:type attribute. The element's own name is set by whichever property refers to this
    ''' class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeNationalBankCode
        
        ''' <summary>
        ''' Backs the Role attribute. XmlAttribute is given no name, so the attribute is named
        ''' exactly like the property, Role.
        ''' </summary>
        Private roleField As BankCodeRoleType
        
        ''' <summary>
        ''' Stored exactly as assigned. The normalizedString data type only declares the XML
        ''' mapping, and nothing here strips or collapses whitespace.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Backs the lowercase attribute "format". Renaming the property would rename the attribute
        ''' in the XML, so existing documents would no longer bind to it.
        ''' </summary>
        Private formatField As String
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Role() As BankCodeRoleType
            Get
                Return Me.roleField
            End Get
            Set
                Me.roleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing value causes the serializer to leave the Description attribute out entirely
        ''' instead of writing it as an empty attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property format() As String
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlText binds this property to the element's character content. A type that has a text
        ''' member like this can carry only attributes besides it, never child elements.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single date as element text, with no attributes and no children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTOrderInfoTypeExecutionDate
        
        ''' <summary>
        ''' Date is a value type and has no matching Specified flag, so the text is written every
        ''' time. An instance that was never assigned serializes Date.MinValue.
        ''' </summary>
        Private valueField As Date
        
        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar part in the schema's date
        ''' format, so any time of day is dropped on writing and comes back as midnight on reading.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="date")>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An amount element: the decimal is the text content, with a currency attribute and an
    ''' optional credit flag as attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTOrderInfoTypeAmount
        
        ''' <summary>
        ''' Holds the flag's value, but the value reaches the XML only when isCreditFieldSpecified
        ''' is also true.
        ''' </summary>
        Private isCreditField As Boolean
        
        ''' <summary>
        ''' This is the serializer's Specified pattern. Writing emits the isCredit attribute only if
        ''' this flag is True, and reading sets the flag to True only when the attribute was
        ''' present. Setting isCredit = True while leaving isCreditSpecified False writes no
        ''' isCredit attribute at all. On reading, a missing attribute leaves both the flag and the
        ''' value False.
        ''' </summary>
        Private isCreditFieldSpecified As Boolean
        
        Private currencyField As String
        
        Private valueField As Decimal
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property isCredit() As Boolean
            Get
                Return Me.isCreditField
            End Get
            Set
                Me.isCreditField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; the serializer finds it by the name
        ''' isCredit plus the suffix Specified. Renaming either property breaks that link silently,
        ''' and isCredit would then be written every time.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property isCreditSpecified() As Boolean
            Get
                Return Me.isCreditFieldSpecified
            End Get
            Set
                Me.isCreditFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as text and never checked against a currency list. A Nothing value leaves the
        ''' attribute out.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The decimal is written in culture-independent form with a dot separator, so the output
        ''' does not depend on the machine's regional settings. Reading text that is not a valid
        ''' decimal makes Deserialize throw instead of storing zero.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level type for the HVUResponseOrderData element. The serializer matches the XmlRoot
    ''' name, not the class name, so a document whose root has a different name or namespace fails
    ''' to deserialize. IsNullable False means a Nothing root is never written as an xsi:nil
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVUResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class HVUResponseOrderDataType
        
        ''' <summary>
        ''' XmlElement on an array without XmlArray flattens it. Each entry becomes its own
        ''' OrderDetails element directly under the root, with no wrapper element, and entries are
        ''' written in array order.
        ''' </summary>
        Private orderDetailsField() As HVUOrderDetailsType
        
        ''' <summary>
        ''' XmlAnyElement collects every child element that no other property claims and writes
        ''' those elements back out. Extensions the classes do not model therefore survive a
        ''' read-then-write cycle.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute("OrderDetails")>  _
        Public Property OrderDetails() As HVUOrderDetailsType()
            Get
                Return Me.orderDetailsField
            End Get
            Set
                Me.orderDetailsField = value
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
    
    ''' <summary>
    ''' One order entry in the HVU response. The child elements follow the order in which the
    ''' properties are declared, and Any comes last, so moving a property changes the element order
    ''' in the output.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVUOrderDetailsType
        
        ''' <summary>
        ''' Has no XmlElement attribute, so the child element takes the property's name, Service.
        ''' </summary>
        Private serviceField As RestrictedServiceType
        
        Private orderIDField As String
        
        ''' <summary>
        ''' The positiveInteger schema type maps to String here. The size is therefore kept as text,
        ''' and any arithmetic on it needs explicit parsing by the caller.
        ''' </summary>
        Private orderDataSizeField As String
        
        Private signingInfoField As HVUSigningInfoType
        
        ''' <summary>
        ''' A flattened array, like OrderDetails above: each signer is written as a separate
        ''' SignerInfo sibling element.
        ''' </summary>
        Private signerInfoField() As SignerInfoType
        
        Private originatorInfoField As HVUOriginatorInfoType
        
        ''' <summary>
        ''' A Nothing value omits the element. An empty string writes an empty AdditionalOrderInfo
        ''' element, which a reader can tell apart from a missing one.
        ''' </summary>
        Private additionalOrderInfoField As String
        
        ''' <summary>
        ''' Collects unmatched child elements inside one order entry, as the root's Any does for the
        ''' document.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement
        
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set
                Me.serviceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property OrderDataSize() As String
            Get
                Return Me.orderDataSizeField
            End Get
            Set
                Me.orderDataSizeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The same HVUSigningInfoType is used by HVZOrderDetailsType, so its attributes appear the
        ''' same way in both responses.
        ''' </summary>
        Public Property SigningInfo() As HVUSigningInfoType
            Get
                Return Me.signingInfoField
            End Get
            Set
                Me.signingInfoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("SignerInfo")>  _
        Public Property SignerInfo() As SignerInfoType()
            Get
                Return Me.signerInfoField
            End Get
            Set
                Me.signerInfoField = value
            End Set
        End Property
        
        Public Property OriginatorInfo() As HVUOriginatorInfoType
            Get
                Return Me.originatorInfoField
            End Get
            Set
                Me.originatorInfoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property AdditionalOrderInfo() As String
            Get
                Return Me.additionalOrderInfoField
            End Get
            Set
                Me.additionalOrderInfoField = value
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
    
    ''' <summary>
    ''' Signature progress for an order, carried entirely as attributes on the element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVUSigningInfoType
        
        ''' <summary>
        ''' Boolean is a value type with no Specified companion, so readyToBeSigned is written every
        ''' time, as true or false, and defaults to False when never set.
        ''' </summary>
        Private readyToBeSignedField As Boolean
        
        ''' <summary>
        ''' Held as text for the positiveInteger type. The class does not compare it with
        ''' NumSigDone. For example, "2" required with "1" done is stored exactly as given, and so
        ''' would be "1" required with "3" done.
        ''' </summary>
        Private numSigRequiredField As String
        
        ''' <summary>
        ''' nonNegativeInteger allows "0", whereas NumSigRequired uses positiveInteger, which does
        ''' not. Both are plain strings here, so neither range is enforced when a value is assigned.
        ''' </summary>
        Private numSigDoneField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property readyToBeSigned() As Boolean
            Get
                Return Me.readyToBeSignedField
            End Get
            Set
                Me.readyToBeSignedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property NumSigRequired() As String
            Get
                Return Me.numSigRequiredField
            End Get
            Set
                Me.numSigRequiredField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
        Public Property NumSigDone() As String
            Get
                Return Me.numSigDoneField
            End Get
            Set
                Me.numSigDoneField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies who submitted the order. Used by both the HVU and the HVZ order details.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVUOriginatorInfoType
        
        Private partnerIDField As String
        
        Private userIDField As String
        
        Private nameField As String
        
        ''' <summary>
        ''' Without a DataType, a Date maps to the schema's dateTime. The serializer's output
        ''' depends on the value's Kind: Utc values are written with a Z suffix, Local values with
        ''' an offset, and Unspecified values with neither.
        ''' </summary>
        Private timestampField As Date
        
        ''' <summary>
        ''' Takes any trailing child elements the class does not model, keeping them for
        ''' re-serialization.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Timestamp() As Date
            Get
                Return Me.timestampField
            End Get
            Set
                Me.timestampField = value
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
    
    ''' <summary>
    ''' Top-level type for the HVZResponseOrderData element. It has the same shape as the HVU root,
    ''' but its entries are HVZOrderDetailsType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVZResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class HVZResponseOrderDataType
        
        ''' <summary>
        ''' A flattened array: each entry becomes one OrderDetails element under the root, written
        ''' in array order.
        ''' </summary>
        Private orderDetailsField() As HVZOrderDetailsType
        
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute("OrderDetails")>  _
        Public Property OrderDetails() As HVZOrderDetailsType()
            Get
                Return Me.orderDetailsField
            End Get
            Set
                Me.orderDetailsField = value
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
    
    ''' <summary>
    ''' An HVZ order entry. It carries the HVU fields plus a digest, availability flags, totals,
    ''' currency and first-order information. Child elements are written in the order the properties
    ''' are declared here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsType
        
        Private serviceField As RestrictedServiceType
        
        Private orderIDField As String
        
        Private dataDigestField As DataDigestType
        
        ''' <summary>
        ''' Written as an element every time, since it is a non-nullable Boolean with no Specified
        ''' flag. An unset value appears as false.
        ''' </summary>
        Private orderDataAvailableField As Boolean
        
        ''' <summary>
        ''' Held as text for positiveInteger, as in the HVU entry. The class does not tie it to
        ''' OrderDataAvailable; a size can be set while the flag is False.
        ''' </summary>
        Private orderDataSizeField As String
        
        ''' <summary>
        ''' Like OrderDataAvailable, this is always serialized and defaults to False.
        ''' </summary>
        Private orderDetailsAvailableField As Boolean
        
        ''' <summary>
        ''' nonNegativeInteger held as text, so "0" is a legal count here. It is never checked
        ''' against the number of entries or against TotalAmount.
        ''' </summary>
        Private totalOrdersField As String
        
        Private totalAmountField As HVZOrderDetailsTypeTotalAmount
        
        ''' <summary>
        ''' A separate Currency element on the order entry. It is independent of any currency that
        ''' TotalAmount might carry; nothing here keeps the two in step.
        ''' </summary>
        Private currencyField As String
        
        Private firstOrderInfoField As HVZOrderDetailsTypeFirstOrderInfo
        
        Private signingInfoField As HVUSigningInfoType
        
        Private signerInfoField() As SignerInfoType
        
        Private originatorInfoField As HVUOriginatorInfoType
        
        ''' <summary>
        ''' Nothing omits the element, while an empty string writes an empty one.
        ''' </summary>
        Private additionalOrderInfoField As String
        
        Private anyField() As System.Xml.XmlElement
        
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set
                Me.serviceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
            End Set
        End Property
        
        Public Property DataDigest() As DataDigestType
            Get
                Return Me.dataDigestField
            End Get
            Set
                Me.dataDigestField = value
            End Set
        End Property
        
        Public Property OrderDataAvailable() As Boolean
            Get
                Return Me.orderDataAvailableField
            End Get
            Set
                Me.orderDataAvailableField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property OrderDataSize() As String
            Get
                Return Me.orderDataSizeField
            End Get
            Set
                Me.orderDataSizeField = value
            End Set
        End Property
        
        Public Property OrderDetailsAvailable() As Boolean
            Get
                Return Me.orderDetailsAvailableField
            End Get
            Set
                Me.orderDetailsAvailableField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property TotalOrders() As String
            Get
                Return Me.totalOrdersField
            End Get
            Set
                Me.totalOrdersField = value
            End Set
        End Property
        
        Public Property TotalAmount() As HVZOrderDetailsTypeTotalAmount
            Get
                Return Me.totalAmountField
            End Get
            Set
                Me.totalAmountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        Public Property FirstOrderInfo() As HVZOrderDetailsTypeFirstOrderInfo
            Get
                Return Me.firstOrderInfoField
            End Get
            Set
                Me.firstOrderInfoField = value
            End Set
        End Property
        
        Public Property SigningInfo() As HVUSigningInfoType
            Get
                Return Me.signingInfoField
            End Get
            Set
                Me.signingInfoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("SignerInfo")>  _
        Public Property SignerInfo() As SignerInfoType()
            Get
                Return Me.signerInfoField
            End Get
            Set
                Me.signerInfoField = value
            End Set
        End Property
        
        Public Property OriginatorInfo() As HVUOriginatorInfoType
            Get
                Return Me.originatorInfoField
            End Get
            Set
                Me.originatorInfoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property AdditionalOrderInfo() As String
            Get
                Return Me.additionalOrderInfoField
            End Get
            Set
                Me.additionalOrderInfoField = value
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
    
    ''' <summary>
    ''' Summary of the first order in a bundle: a free-text party description plus account details.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsTypeFirstOrderInfo
        
        ''' <summary>
        ''' normalizedString is only declared for the mapping; the text is kept as assigned.
        ''' </summary>
        Private orderPartyInfoField As String
        
        Private accountInfoField As HVZOrderDetailsTypeFirstOrderInfoAccountInfo
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property OrderPartyInfo() As String
            Get
                Return Me.orderPartyInfoField
            End Get
            Set
                Me.orderPartyInfoField = value
            End Set
        End Property
        
        Public Property AccountInfo() As HVZOrderDetailsTypeFirstOrderInfoAccountInfo
            Get
                Return Me.accountInfoField
            End Get
            Set
                Me.accountInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds two XML choices. Each array may mix its two element kinds, and the serializer picks
    ''' each element's name from the runtime type of the array entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfo
        
        ''' <summary>
        ''' Entries must be AccountNumber or NationalAccountNumber instances. Any other type makes
        ''' Serialize throw InvalidOperationException, because it matches neither XmlElement
        ''' mapping. For example, Items = {an AccountNumber object} writes one AccountNumber
        ''' element, and reading that element produces an AccountNumber object again.
        ''' </summary>
        Private itemsField() As Object
        
        ''' <summary>
        ''' The same choice mechanism applied to bank codes: entries must be BankCode or
        ''' NationalBankCode instances, and they are written in array order.
        ''' </summary>
        Private items1Field() As Object
        
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber)),  _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber))>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode)),  _
         System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalBankCode))>  _
        Public Property Items1() As Object()
            Get
                Return Me.items1Field
            End Get
            Set
                Me.items1Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An account number stored as text, with an optional international attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber
        
        Private internationalField As Boolean
        
        Private valueField As String
        
        ''' <summary>
        ''' Sets international to the same False that DefaultValue declares. An object created by
        ''' the serializer from XML with no international attribute therefore reads as False.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.internationalField = false
        End Sub
        
        ''' <summary>
        ''' With DefaultValue(false), the serializer leaves the attribute out whenever the value is
        ''' False. Only international="true" ever appears in the output, so False and absent cannot
        ''' be told apart after a round trip.
        ''' </summary>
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
        
        ''' <summary>
        ''' token text content. The class applies no length or character checks of its own.
        ''' </summary>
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
    
    ''' <summary>
    ''' A bank code as text, with an optional international flag and an optional prefix attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode
        
        Private internationalField As Boolean
        
        Private prefixField As String
        
        Private valueField As String
        
        ''' <summary>
        ''' Matches DefaultValue(false), so a BankCode read from XML without the attribute keeps
        ''' False. This mirrors AccountNumber.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.internationalField = false
        End Sub
        
        ''' <summary>
        ''' False is never written, and only True produces an international attribute.
        ''' </summary>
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
        
        ''' <summary>
        ''' A Nothing value omits the Prefix attribute. The class does not link it to the
        ''' international flag.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Prefix() As String
            Get
                Return Me.prefixField
            End Get
            Set
                Me.prefixField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Top-level type for the BankSignatureData element. It holds one OrderSignature child plus any
    ''' unmodeled elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("BankSignatureData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class BankSignatureDataSigBookType
        
        ''' <summary>
        ''' A single element, not an array. A Nothing value omits it from the output.
        ''' </summary>
        Private orderSignatureField As BankSignatureDataSigBookTypeOrderSignature
        
        Private anyField() As System.Xml.XmlElement
        
        Public Property OrderSignature() As BankSignatureDataSigBookTypeOrderSignature
            Get
                Return Me.orderSignatureField
            End Get
            Set
                Me.orderSignatureField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Keeps extra child elements so that they are written back unchanged.
        ''' </summary>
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
    
    ''' <summary>
    ''' Top-level type for the HVDOrderParams element. It selects an order by partner, service and
    ''' order ID, and leaves room for extension elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVDOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class HVDOrderParamsType
        
        ''' <summary>
        ''' token element. A Nothing value omits PartnerID from the output, and the class never
        ''' requires it.
        ''' </summary>
        Private partnerIDField As String
        
        Private serviceField As RestrictedServiceType
        
        Private orderIDField As String
        
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set
                Me.partnerIDField = value
            End Set
        End Property
        
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set
                Me.serviceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Extension elements are collected here and written after OrderID.
        ''' </summary>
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
    
    ''' <summary>
    ''' Same members as HVDOrderParamsType. It is a separate class because the serializer takes the
    ''' root element name from XmlRoot, and this class writes HVEOrderParams.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVEOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class HVEOrderParamsType
        
        ''' <summary>
        ''' Identifies the partner as text. Like every member here, it is not validated when
        ''' assigned.
        ''' </summary>
        Private partnerIDField As String
        
        Private serviceField As RestrictedServiceType
        
        Private orderIDField As String
        
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set
                Me.partnerIDField = value
            End Set
        End Property
        
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set
                Me.serviceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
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
    
    ''' <summary>
    ''' Same shape as the HVD and HVE parameter classes, but bound to the HVSOrderParams root
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVSOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class HVSOrderParamsType
        
        ''' <summary>
        ''' token element; Nothing omits it.
        ''' </summary>
        Private partnerIDField As String
        
        Private serviceField As RestrictedServiceType
        
        Private orderIDField As String
        
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set
                Me.partnerIDField = value
            End Set
        End Property
        
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set
                Me.serviceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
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
    
    ''' <summary>
    ''' Top-level type for HVTOrderParams. It adds order flags and a repeatable Parameter list to
    ''' the partner, service and order ID selection.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVTOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class HVTOrderParamsType
        
        Private partnerIDField As String
        
        Private serviceField As RestrictedServiceType
        
        Private orderIDField As String
        
        ''' <summary>
        ''' A single OrderFlags child element written after OrderID. Nothing omits it.
        ''' </summary>
        Private orderFlagsField As HVTOrderParamsTypeOrderFlags
        
        ''' <summary>
        ''' The element type shares its name with the property that exposes it; Visual Basic
        ''' resolves the name in As Parameter() to the type.
        ''' </summary>
        Private parameterField() As Parameter
        
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set
                Me.partnerIDField = value
            End Set
        End Property
        
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set
                Me.serviceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
            End Set
        End Property
        
        Public Property OrderFlags() As HVTOrderParamsTypeOrderFlags
            Get
                Return Me.orderFlagsField
            End Get
            Set
                Me.orderFlagsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A flattened array: every entry becomes its own Parameter element. Entries are written in
        ''' array order, before any extension elements held in Any.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Parameter")>  _
        Public Property Parameter() As Parameter()
            Get
                Return Me.parameterField
            End Get
            Set
                Me.parameterField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Catches any child elements that follow Parameter and are not modeled, so they survive
        ''' being read and written again.
        ''' </summary>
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
    
End Namespace
