' Maps XML elements of the urn:org:ebics:H005 namespace onto plain classes that
' System.Xml.Serialization.XmlSerializer reads and writes. Each property only passes its private
' field through, so nothing is validated or converted here. The serialization attributes alone
' decide whether a value becomes an XML attribute, a child element or a text node, and which
' schema type formats it. Classes marked with XmlRoot can be a document element, while anonymous
' types appear only nested inside another element. Response classes hold arrays of order details,
' which carry signing and originator data, and several classes end with an Any array that keeps
' unmatched elements.
Option Strict Off
Option Explicit On

Namespace EBICS_H005_ebicsRequest
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class AttributedAccountTypeNationalBankCode
    
    ''' <summary>
    ''' One bank code element is held here. Value becomes the element's text, while Role,
    ''' Description and format become attributes of that same element. Role is written under the
    ''' attribute name Role, and its own type decides how the attribute text is formed.
    ''' </summary>
    Private roleField As BankCodeRoleType
    
    ''' <summary>
    ''' Stores whatever string is assigned. The normalizedString data type only affects how
    ''' XmlSerializer maps the attribute, not what this class accepts.
    ''' </summary>
    Private descriptionField As String
    
    ''' <summary>
    ''' The property is spelled format in lower case, and XmlSerializer takes the attribute name
    ''' from the property name. Renaming it to Format would change the attribute this class reads
    ''' and writes, so existing documents would no longer bind to it.
    ''' </summary>
    Private formatField As String
    
    ''' <summary>
    ''' Filled from the element's own character content through the XmlText attribute on Value, not
    ''' from a child element. A Nothing value leaves the element without text.
    ''' </summary>
    Private valueField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Role() As BankCodeRoleType
        Get
            Return Me.roleField
        End Get
        Set
            Me.roleField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
    Public Property format() As String
        Get
            Return Me.formatField
        End Get
        Set
            Me.formatField = value
        End Set
    End Property
    
    '''<remarks/>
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HVTOrderInfoTypeExecutionDate
    
    ''' <summary>
    ''' XmlText with DataType date writes only the calendar part of this Date as the element text.
    ''' Any time of day is dropped on output, and a value read back has a midnight time.
    ''' </summary>
    Private valueField As Date
    
    '''<remarks/>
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HVTOrderInfoTypeAmount
    
    ''' <summary>
    ''' isCredit is emitted as an attribute only while isCreditSpecified is True. Setting isCredit
    ''' to True with isCreditSpecified still False writes no isCredit attribute at all, so a caller
    ''' that wants the attribute must set both properties.
    ''' </summary>
    Private isCreditField As Boolean
    
    ''' <summary>
    ''' XmlSerializer finds this companion flag through the Specified suffix on the property name,
    ''' and XmlIgnore keeps the flag itself out of the XML. On reading, the serializer sets it to
    ''' True only when the isCredit attribute is present. A False isCredit together with a False
    ''' flag therefore means the attribute was absent, not that it was given as false.
    ''' </summary>
    Private isCreditFieldSpecified As Boolean
    
    ''' <summary>
    ''' Written as the Currency attribute beside the amount text. A Nothing string produces no
    ''' attribute.
    ''' </summary>
    Private currencyField As String
    
    ''' <summary>
    ''' Decimal is a value type and has no Specified companion, so the amount text is always
    ''' written. It is written as 0 when the property was never set.
    ''' </summary>
    Private valueField As Decimal
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property isCredit() As Boolean
        Get
            Return Me.isCreditField
        End Get
        Set
            Me.isCreditField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property isCreditSpecified() As Boolean
        Get
            Return Me.isCreditFieldSpecified
        End Get
        Set
            Me.isCreditFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
    Public Property Currency() As String
        Get
            Return Me.currencyField
        End Get
        Set
            Me.currencyField = value
        End Set
    End Property
    
    '''<remarks/>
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HVUResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HVUResponseOrderDataType
    
    ''' <summary>
    ''' The root element is HVUResponseOrderData. Each array entry becomes its own OrderDetails
    ''' child element directly under the root, with no wrapping list element, written in array
    ''' order. A Nothing array writes no OrderDetails elements.
    ''' </summary>
    Private orderDetailsField() As HVUOrderDetailsType
    
    ''' <summary>
    ''' On reading, this receives any child elements that match no other property, and on output it
    ''' writes them back. Content outside the known element set therefore survives a read-and-write
    ''' cycle instead of being lost.
    ''' </summary>
    Private anyField() As System.Xml.XmlElement
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderDetails")>  _
    Public Property OrderDetails() As HVUOrderDetailsType()
        Get
            Return Me.orderDetailsField
        End Get
        Set
            Me.orderDetailsField = value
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class HVUOrderDetailsType
    
    ''' <summary>
    ''' Child elements are written in the order the properties are declared, from Service first to
    ''' Any last, so moving a property changes element order in the output. Service carries no
    ''' serialization attribute and becomes a child element named Service.
    ''' </summary>
    Private serviceField As RestrictedServiceType
    
    Private orderIDField As String
    
    ''' <summary>
    ''' positiveInteger is mapped to String, so the size is carried as digit text and is never
    ''' parsed or range-checked here. A caller that needs arithmetic on it must convert it first.
    ''' </summary>
    Private orderDataSizeField As String
    
    ''' <summary>
    ''' A single nested SigningInfo element whose readiness flag and signature counts are written as
    ''' attributes by HVUSigningInfoType.
    ''' </summary>
    Private signingInfoField As HVUSigningInfoType
    
    ''' <summary>
    ''' Unlike SigningInfo, this is repeated. Each array entry becomes a SignerInfo element, and a
    ''' Nothing array writes none.
    ''' </summary>
    Private signerInfoField() As SignerInfoType
    
    Private originatorInfoField As HVUOriginatorInfoType
    
    ''' <summary>
    ''' Optional free text. A Nothing value writes no AdditionalOrderInfo element.
    ''' </summary>
    Private additionalOrderInfoField As String
    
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class HVUSigningInfoType
    
    ''' <summary>
    ''' Always written as an attribute, because Boolean is a value type and no
    ''' readyToBeSignedSpecified flag exists. An instance that was never set writes
    ''' readyToBeSigned="false".
    ''' </summary>
    Private readyToBeSignedField As Boolean
    
    ''' <summary>
    ''' Both signature counts are strings, so compare them only after parsing. As text, "10" sorts
    ''' before "9", so a plain string comparison would rank a required count of 10 below a done
    ''' count of 9.
    ''' </summary>
    Private numSigRequiredField As String
    
    ''' <summary>
    ''' nonNegativeInteger admits "0", while NumSigRequired uses positiveInteger. This class checks
    ''' neither rule; it stores and writes the text it is given.
    ''' </summary>
    Private numSigDoneField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property readyToBeSigned() As Boolean
        Get
            Return Me.readyToBeSignedField
        End Get
        Set
            Me.readyToBeSignedField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
    Public Property NumSigRequired() As String
        Get
            Return Me.numSigRequiredField
        End Get
        Set
            Me.numSigRequiredField = value
        End Set
    End Property
    
    '''<remarks/>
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class HVUOriginatorInfoType
    
    ''' <summary>
    ''' PartnerID and UserID are token-typed child elements. They are written as plain strings, and
    ''' a Nothing value omits the element.
    ''' </summary>
    Private partnerIDField As String
    
    Private userIDField As String
    
    ''' <summary>
    ''' Name is a normalizedString element, stored exactly as assigned.
    ''' </summary>
    Private nameField As String
    
    ''' <summary>
    ''' Timestamp has no DataType, so XmlSerializer writes it as a full dateTime including the time
    ''' of day, unlike the date-only ExecutionDate text. Being a value type, it is always written,
    ''' as the minimum Date when never set.
    ''' </summary>
    Private timestampField As Date
    
    Private anyField() As System.Xml.XmlElement
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property PartnerID() As String
        Get
            Return Me.partnerIDField
        End Get
        Set
            Me.partnerIDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property UserID() As String
        Get
            Return Me.userIDField
        End Get
        Set
            Me.userIDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Timestamp() As Date
        Get
            Return Me.timestampField
        End Get
        Set
            Me.timestampField = value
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HVZResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HVZResponseOrderDataType
    
    ''' <summary>
    ''' Same layout as HVUResponseOrderDataType, but with the root name HVZResponseOrderData and the
    ''' richer HVZOrderDetailsType entries, each again a repeated OrderDetails element without a
    ''' wrapper.
    ''' </summary>
    Private orderDetailsField() As HVZOrderDetailsType
    
    Private anyField() As System.Xml.XmlElement
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderDetails")>  _
    Public Property OrderDetails() As HVZOrderDetailsType()
        Get
            Return Me.orderDetailsField
        End Get
        Set
            Me.orderDetailsField = value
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class HVZOrderDetailsType
    
    ''' <summary>
    ''' Starts with the same Service and OrderID as HVUOrderDetailsType. It then adds the digest,
    ''' the availability flags, the totals and the first-order data, and ends with the signing,
    ''' signer and originator data it shares with that class. Output keeps this declaration order.
    ''' </summary>
    Private serviceField As RestrictedServiceType
    
    Private orderIDField As String
    
    ''' <summary>
    ''' Written as a DataDigest child element. Its content comes entirely from DataDigestType.
    ''' </summary>
    Private dataDigestField As DataDigestType
    
    ''' <summary>
    ''' OrderDataAvailable and OrderDetailsAvailable are Booleans without a Specified flag, so each
    ''' is always written as a child element, as false when never set.
    ''' </summary>
    Private orderDataAvailableField As Boolean
    
    ''' <summary>
    ''' Nothing in this class links this size to OrderDataAvailable. A size may be set while the
    ''' flag is False, and the two are written independently.
    ''' </summary>
    Private orderDataSizeField As String
    
    Private orderDetailsAvailableField As Boolean
    
    ''' <summary>
    ''' A nonNegativeInteger kept as text, so "0" is a legal count. It must be parsed before any sum
    ''' or comparison.
    ''' </summary>
    Private totalOrdersField As String
    
    Private totalAmountField As HVZOrderDetailsTypeTotalAmount
    
    ''' <summary>
    ''' Here Currency is a child element of the order details. In HVTOrderInfoTypeAmount the same
    ''' name is an attribute on the amount element, so values cannot be moved between the two by XML
    ''' shape alone.
    ''' </summary>
    Private currencyField As String
    
    ''' <summary>
    ''' A nested anonymous element holding the party text and the account data of the first order.
    ''' </summary>
    Private firstOrderInfoField As HVZOrderDetailsTypeFirstOrderInfo
    
    ''' <summary>
    ''' Reuses HVUSigningInfoType, so the readiness flag and counts serialize exactly as they do in
    ''' HVU order details.
    ''' </summary>
    Private signingInfoField As HVUSigningInfoType
    
    Private signerInfoField() As SignerInfoType
    
    ''' <summary>
    ''' Reuses HVUOriginatorInfoType, including its always-written Timestamp.
    ''' </summary>
    Private originatorInfoField As HVUOriginatorInfoType
    
    Private additionalOrderInfoField As String
    
    ''' <summary>
    ''' Collects unmatched child elements of this OrderDetails entry, separately from the Any array
    ''' of the enclosing response.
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HVZOrderDetailsTypeFirstOrderInfo
    
    ''' <summary>
    ''' Written as a normalizedString child element. A Nothing value omits it.
    ''' </summary>
    Private orderPartyInfoField As String
    
    ''' <summary>
    ''' The account element, whose account entries and bank-code entries are split into two typed
    ''' arrays.
    ''' </summary>
    Private accountInfoField As HVZOrderDetailsTypeFirstOrderInfoAccountInfo
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property OrderPartyInfo() As String
        Get
            Return Me.orderPartyInfoField
        End Get
        Set
            Me.orderPartyInfoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property AccountInfo() As HVZOrderDetailsTypeFirstOrderInfoAccountInfo
        Get
            Return Me.accountInfoField
        End Get
        Set
            Me.accountInfoField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfo
    
    ''' <summary>
    ''' Holds the account entries. Each Object's runtime type picks the element name: an
    ''' HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber is written as AccountNumber, and
    ''' an HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber as
    ''' NationalAccountNumber, in array order. On reading, the serializer creates the matching type
    ''' for each element it finds.
    ''' </summary>
    Private itemsField() As Object
    
    ''' <summary>
    ''' Works like Items but for BankCode and NationalBankCode. Because Items is declared first, all
    ''' account entries are written ahead of all bank code entries, while within each array the two
    ''' element kinds may mix in any order.
    ''' </summary>
    Private items1Field() As Object
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber)),  _
     System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber))>  _
    Public Property Items() As Object()
        Get
            Return Me.itemsField
        End Get
        Set
            ' The setter accepts any Object. An entry whose type is not listed in the attributes
            ' above is rejected only when XmlSerializer writes the instance, with an
            ' InvalidOperationException.
            Me.itemsField = value
        End Set
    End Property
    
    '''<remarks/>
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber
    
    ''' <summary>
    ''' The False initializer matches DefaultValue(false), so the serializer omits the international
    ''' attribute when it is False. An element read without the attribute keeps False, which means
    ''' only True is ever written out.
    ''' </summary>
    Private internationalField As Boolean = False
    
    ''' <summary>
    ''' Token-typed text content of the AccountNumber element, stored as given.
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode
    
    ''' <summary>
    ''' Same default rule as the account number: international appears in the XML only when True.
    ''' </summary>
    Private internationalField As Boolean = False
    
    ''' <summary>
    ''' Written as the Prefix attribute. A Nothing string omits the attribute, while an empty string
    ''' writes it with no value.
    ''' </summary>
    Private prefixField As String
    
    ''' <summary>
    ''' The bank code itself, carried as the element's text content.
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("BankSignatureData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class BankSignatureDataSigBookType
    
    ''' <summary>
    ''' The root element is BankSignatureData. Its single OrderSignature child comes before any
    ''' unmatched elements kept in Any.
    ''' </summary>
    Private orderSignatureField As BankSignatureDataSigBookTypeOrderSignature
    
    Private anyField() As System.Xml.XmlElement
    
    '''<remarks/>
    Public Property OrderSignature() As BankSignatureDataSigBookTypeOrderSignature
        Get
            Return Me.orderSignatureField
        End Get
        Set
            Me.orderSignatureField = value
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HVDOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HVDOrderParamsType
    
    ''' <summary>
    ''' HVDOrderParamsType, HVEOrderParamsType and HVSOrderParamsType share this exact shape of
    ''' PartnerID, Service, OrderID and Any. They differ only in the root element name set by
    ''' XmlRoot.
    ''' </summary>
    Private partnerIDField As String
    
    Private serviceField As RestrictedServiceType
    
    ''' <summary>
    ''' Token-typed OrderID element, written after Service because of declaration order.
    ''' </summary>
    Private orderIDField As String
    
    Private anyField() As System.Xml.XmlElement
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property PartnerID() As String
        Get
            Return Me.partnerIDField
        End Get
        Set
            Me.partnerIDField = value
        End Set
    End Property
    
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HVEOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HVEOrderParamsType
    
    ''' <summary>
    ''' Same members as HVDOrderParamsType, but XmlRoot names the document element HVEOrderParams. A
    ''' serializer built for this type rejects a document whose root is HVDOrderParams.
    ''' </summary>
    Private partnerIDField As String
    
    Private serviceField As RestrictedServiceType
    
    Private orderIDField As String
    
    Private anyField() As System.Xml.XmlElement
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property PartnerID() As String
        Get
            Return Me.partnerIDField
        End Get
        Set
            Me.partnerIDField = value
        End Set
    End Property
    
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HVSOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HVSOrderParamsType
    
    ''' <summary>
    ''' Same shape again under the root name HVSOrderParams. Only the root name tells these three
    ''' parameter documents apart.
    ''' </summary>
    Private partnerIDField As String
    
    Private serviceField As RestrictedServiceType
    
    Private orderIDField As String
    
    Private anyField() As System.Xml.XmlElement
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property PartnerID() As String
        Get
            Return Me.partnerIDField
        End Get
        Set
            Me.partnerIDField = value
        End Set
    End Property
    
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HVTOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HVTOrderParamsType
    
    ''' <summary>
    ''' Begins like the other parameter types, then inserts OrderFlags and Parameter between OrderID
    ''' and Any. Those two therefore appear in that position in the written element sequence.
    ''' </summary>
    Private partnerIDField As String
    
    Private serviceField As RestrictedServiceType
    
    Private orderIDField As String
    
    ''' <summary>
    ''' A single OrderFlags child element whose content comes from HVTOrderParamsTypeOrderFlags. A
    ''' Nothing value omits it.
    ''' </summary>
    Private orderFlagsField As HVTOrderParamsTypeOrderFlags
    
    ''' <summary>
    ''' Each entry becomes a repeated Parameter element directly under the root, with no wrapper,
    ''' written in array order. A Nothing array writes none.
    ''' </summary>
    Private parameterField() As Parameter
    
    ''' <summary>
    ''' Placed last, so unmatched elements kept here are written after all the Parameter elements.
    ''' </summary>
    Private anyField() As System.Xml.XmlElement
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property PartnerID() As String
        Get
            Return Me.partnerIDField
        End Get
        Set
            Me.partnerIDField = value
        End Set
    End Property
    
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
    Public Property OrderFlags() As HVTOrderParamsTypeOrderFlags
        Get
            Return Me.orderFlagsField
        End Get
        Set
            Me.orderFlagsField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Parameter")>  _
    Public Property Parameter() As Parameter()
        Get
            Return Me.parameterField
        End Get
        Set
            Me.parameterField = value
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

End Namespace
