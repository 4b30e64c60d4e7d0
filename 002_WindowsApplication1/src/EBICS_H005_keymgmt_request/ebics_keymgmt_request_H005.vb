' Maps request and order-parameter XML in the urn:org:ebics:H005 namespace onto plain classes, so
' that XmlSerializer can read and write them. Each class holds private fields behind public
' properties. The attributes on each property choose between child element, XML attribute or text
' content, and fix the element names and XSD data types. Nested classes build the document tree:
' ebicsUnsecuredRequest holds its header, and the header holds static and mutable parts. The
' order-parameter classes, such as HVD, HVT and BTU/BTD, can each be the root element of their own
' document. The Any and AnyAttr members keep unknown content so it can be written back out.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace EBICS_H005_keymgmt_request

    ''' <summary>
    ''' Describes an order in detail: its identity, its digest, its size and availability flags,
    ''' totals, the first order's account, and signing and originator data. XmlSerializer writes
    ''' child elements in the order the properties are declared here. A schema sequence depends on
    ''' that order, so moving a property changes the XML it produces.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsType

        Private serviceField As RestrictedServiceType

        ''' <summary>
        ''' The OrderID is a token string. XmlSerializer passes it through as text, and no format or
        ''' length is checked in this class.
        ''' </summary>
        Private orderIDField As String

        Private dataDigestField As DataDigestType

        ''' <summary>
        ''' A Boolean has no matching Specified member. XmlSerializer therefore always writes this
        ''' element, and an unset instance produces false rather than leaving the element out.
        ''' </summary>
        Private orderDataAvailableField As Boolean

        ''' <summary>
        ''' The positiveInteger value is kept as a String, so it is never parsed into a number here.
        ''' A value such as "0" or "abc" is stored unchanged, and only a schema check elsewhere
        ''' could reject it.
        ''' </summary>
        Private orderDataSizeField As String

        Private orderDetailsAvailableField As Boolean

        ''' <summary>
        ''' Like OrderDataSize, this count is held as a String. Its nonNegativeInteger range is not
        ''' enforced by this class.
        ''' </summary>
        Private totalOrdersField As String

        Private totalAmountField As HVZOrderDetailsTypeTotalAmount

        Private currencyField As String

        Private firstOrderInfoField As HVZOrderDetailsTypeFirstOrderInfo

        Private signingInfoField As HVUSigningInfoType

        ''' <summary>
        ''' An array marked with XmlElementAttribute is written as repeated SignerInfo elements
        ''' directly under the parent, with no wrapper element. A Nothing array writes no element at
        ''' all, and an empty array also writes none.
        ''' </summary>
        Private signerInfoField() As SignerInfoType

        Private originatorInfoField As HVUOriginatorInfoType

        Private additionalOrderInfoField As String

        ''' <summary>
        ''' XmlAnyElement collects every child element that no other property claims while the XML
        ''' is read. The serializer writes those elements back out on output, so extensions survive
        ''' a round trip without any matching class.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DataDigest() As DataDigestType
            Get
                Return Me.dataDigestField
            End Get
            Set(ByVal value As DataDigestType)
                Me.dataDigestField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OrderDataAvailable() As Boolean
            Get
                Return Me.orderDataAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.orderDataAvailableField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property OrderDataSize() As String
            Get
                Return Me.orderDataSizeField
            End Get
            Set(ByVal value As String)
                Me.orderDataSizeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OrderDetailsAvailable() As Boolean
            Get
                Return Me.orderDetailsAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.orderDetailsAvailableField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property TotalOrders() As String
            Get
                Return Me.totalOrdersField
            End Get
            Set(ByVal value As String)
                Me.totalOrdersField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TotalAmount() As HVZOrderDetailsTypeTotalAmount
            Get
                Return Me.totalAmountField
            End Get
            Set(ByVal value As HVZOrderDetailsTypeTotalAmount)
                Me.totalAmountField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(ByVal value As String)
                Me.currencyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property FirstOrderInfo() As HVZOrderDetailsTypeFirstOrderInfo
            Get
                Return Me.firstOrderInfoField
            End Get
            Set(ByVal value As HVZOrderDetailsTypeFirstOrderInfo)
                Me.firstOrderInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SigningInfo() As HVUSigningInfoType
            Get
                Return Me.signingInfoField
            End Get
            Set(ByVal value As HVUSigningInfoType)
                Me.signingInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SignerInfo")>  _
        Public Property SignerInfo() As SignerInfoType()
            Get
                Return Me.signerInfoField
            End Get
            Set(ByVal value() As SignerInfoType)
                Me.signerInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OriginatorInfo() As HVUOriginatorInfoType
            Get
                Return Me.originatorInfoField
            End Get
            Set(ByVal value As HVUOriginatorInfoType)
                Me.originatorInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property AdditionalOrderInfo() As String
            Get
                Return Me.additionalOrderInfoField
            End Get
            Set(ByVal value As String)
                Me.additionalOrderInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsTypeFirstOrderInfo

        ''' <summary>
        ''' Holds the anonymous FirstOrderInfo child. It has no type name of its own in the schema,
        ''' so it can appear only inside HVZOrderDetailsType.
        ''' </summary>
        Private orderPartyInfoField As String

        Private accountInfoField As HVZOrderDetailsTypeFirstOrderInfoAccountInfo

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property OrderPartyInfo() As String
            Get
                ' The normalizedString data type is only a label here. The getter returns the
                ' stored text exactly as it was set.
                Return Me.orderPartyInfoField
            End Get
            Set(ByVal value As String)
                Me.orderPartyInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AccountInfo() As HVZOrderDetailsTypeFirstOrderInfoAccountInfo
            Get
                Return Me.accountInfoField
            End Get
            Set(ByVal value As HVZOrderDetailsTypeFirstOrderInfoAccountInfo)
                Me.accountInfoField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfo

        ''' <summary>
        ''' This is a choice between two element names. When writing, the runtime type of each item
        ''' picks AccountNumber or NationalAccountNumber. When reading, the element name picks the
        ''' class that is created. If the array holds an object of any other type, serialization
        ''' fails.
        ''' </summary>
        Private itemsField() As Object

        ''' <summary>
        ''' This works like Items, but the choice is between BankCode and NationalBankCode. Keeping
        ''' it in a second array lets the account choice and the bank-code choice be set on their
        ''' own.
        ''' </summary>
        Private items1Field() As Object

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber)),  _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber))>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value() As Object)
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
            Set(ByVal value() As Object)
                Me.items1Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber

        ''' <summary>
        ''' The field starts at False to match DefaultValueAttribute(False). Because of that
        ''' attribute, XmlSerializer leaves the international attribute out whenever it is False and
        ''' writes it only when it is True.
        ''' </summary>
        Private internationalField As Boolean = False

        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        <System.ComponentModel.DefaultValueAttribute(False)>  _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
        Public Property Value() As String
            Get
                ' XmlTextAttribute makes this string the element's text content rather than a
                ' child element. For example, Value = "12345" together with international = True
                ' gives an AccountNumber element with international="true" and the text 12345.
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode

        ''' <summary>
        ''' This uses the same default-omission rule as AccountNumber. Leaving the flag False writes
        ''' no international attribute.
        ''' </summary>
        Private internationalField As Boolean = False

        ''' <summary>
        ''' Prefix is written as an attribute only when it is not Nothing. A null reference-type
        ''' attribute is skipped by XmlSerializer.
        ''' </summary>
        Private prefixField As String

        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        <System.ComponentModel.DefaultValueAttribute(False)>  _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Prefix() As String
            Get
                Return Me.prefixField
            End Get
            Set(ByVal value As String)
                Me.prefixField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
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
     System.Xml.Serialization.XmlRootAttribute("BankSignatureData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class BankSignatureDataSigBookType

        ''' <summary>
        ''' The root element is named BankSignatureData, not after the class. Code that reads or
        ''' writes this document must therefore expect that element name.
        ''' </summary>
        Private orderSignatureField As BankSignatureDataSigBookTypeOrderSignature

        ''' <summary>
        ''' This keeps unknown child elements so they are carried over when the document is read and
        ''' written again.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property OrderSignature() As BankSignatureDataSigBookTypeOrderSignature
            Get
                Return Me.orderSignatureField
            End Get
            Set(ByVal value As BankSignatureDataSigBookTypeOrderSignature)
                Me.orderSignatureField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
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
     System.Xml.Serialization.XmlRootAttribute("HVDOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVDOrderParamsType

        ''' <summary>
        ''' HVDOrderParams, HVEOrderParams and HVSOrderParams have the same shape: PartnerID,
        ''' Service, OrderID and Any. Only their root element names tell them apart, so choose the
        ''' class by the root element you need.
        ''' </summary>
        Private partnerIDField As String

        Private serviceField As RestrictedServiceType

        Private orderIDField As String

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property PartnerID() As String
            Get
                ' A PartnerID left as Nothing is left out of the output rather than written as an
                ' empty element.
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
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
     System.Xml.Serialization.XmlRootAttribute("HVEOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVEOrderParamsType

        ''' <summary>
        ''' This has the same members as HVDOrderParamsType, but the root element is HVEOrderParams.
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
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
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
     System.Xml.Serialization.XmlRootAttribute("HVSOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVSOrderParamsType

        ''' <summary>
        ''' This has the same members as HVDOrderParamsType, but the root element is HVSOrderParams.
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
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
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
     System.Xml.Serialization.XmlRootAttribute("HVTOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVTOrderParamsType

        ''' <summary>
        ''' This extends the HVD pattern with OrderFlags and a flat list of Parameter elements. The
        ''' elements come out in declaration order: PartnerID, Service, OrderID, OrderFlags,
        ''' Parameter, and then any extra elements.
        ''' </summary>
        Private partnerIDField As String

        Private serviceField As RestrictedServiceType

        Private orderIDField As String

        Private orderFlagsField As HVTOrderParamsTypeOrderFlags

        ''' <summary>
        ''' Each array entry becomes its own Parameter element with no wrapper. A Nothing array
        ''' leaves the element out.
        ''' </summary>
        Private parameterField() As Parameter

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OrderFlags() As HVTOrderParamsTypeOrderFlags
            Get
                Return Me.orderFlagsField
            End Get
            Set(ByVal value As HVTOrderParamsTypeOrderFlags)
                Me.orderFlagsField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Parameter")>  _
        Public Property Parameter() As Parameter()
            Get
                Return Me.parameterField
            End Get
            Set(ByVal value() As Parameter)
                Me.parameterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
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
    Public Class HVTOrderFlagsType

        ''' <summary>
        ''' completeOrderData is a Boolean attribute with no DefaultValue and no Specified member.
        ''' XmlSerializer therefore always writes it, as "false" when it is unset.
        ''' </summary>
        Private completeOrderDataField As Boolean

        ''' <summary>
        ''' fetchLimit and fetchOffset are strings with a nonNegativeInteger label. They are omitted
        ''' when Nothing, and they are never parsed or range-checked here.
        ''' </summary>
        Private fetchLimitField As String

        Private fetchOffsetField As String

        ''' <summary>
        ''' XmlAnyAttribute collects attributes that no other property claims while the XML is read,
        ''' and writes them back unchanged.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property completeOrderData() As Boolean
            Get
                Return Me.completeOrderDataField
            End Get
            Set(ByVal value As Boolean)
                Me.completeOrderDataField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
        Public Property fetchLimit() As String
            Get
                Return Me.fetchLimitField
            End Get
            Set(ByVal value As String)
                Me.fetchLimitField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
        Public Property fetchOffset() As String
            Get
                Return Me.fetchOffsetField
            End Get
            Set(ByVal value As String)
                Me.fetchOffsetField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value() As System.Xml.XmlAttribute)
                Me.anyAttrField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVUOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVUOrderParamsType

        ''' <summary>
        ''' ServiceFilter is a flat repeated element, so an unset array sends no filter element at
        ''' all. The array may hold any number of entries.
        ''' </summary>
        Private serviceFilterField() As ServiceType

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ServiceFilter")>  _
        Public Property ServiceFilter() As ServiceType()
            Get
                Return Me.serviceFilterField
            End Get
            Set(ByVal value() As ServiceType)
                Me.serviceFilterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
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
     System.Xml.Serialization.XmlRootAttribute("HVZOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVZOrderParamsType

        ''' <summary>
        ''' This has the same shape as HVUOrderParamsType, but the root element is HVZOrderParams.
        ''' </summary>
        Private serviceFilterField() As ServiceType

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ServiceFilter")>  _
        Public Property ServiceFilter() As ServiceType()
            Get
                Return Me.serviceFilterField
            End Get
            Set(ByVal value() As ServiceType)
                Me.serviceFilterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value() As System.Xml.XmlElement)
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
     System.Xml.Serialization.XmlRootAttribute("StandardOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class StandardOrderParamsType

        ''' <summary>
        ''' The only content is an optional DateRange child. When dateRangeField is Nothing, the
        ''' root element is written with no children.
        ''' </summary>
        Private dateRangeField As StandardOrderParamsTypeDateRange

        '''<remarks/>
        Public Property DateRange() As StandardOrderParamsTypeDateRange
            Get
                Return Me.dateRangeField
            End Get
            Set(ByVal value As StandardOrderParamsTypeDateRange)
                Me.dateRangeField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class StandardOrderParamsTypeDateRange

        ''' <summary>
        ''' DataType "date" makes XmlSerializer write only the date part in yyyy-MM-dd form, so any
        ''' time of day is dropped. An unset Date is written as 0001-01-01. Nothing here checks that
        ''' Start is not later than End.
        ''' </summary>
        Private startField As Date

        Private endField As Date

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set(ByVal value As Date)
                Me.startField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [End]() As Date
            Get
                ' The brackets let the reserved word End be used as a property name. The XML
                ' element is still named End.
                Return Me.endField
            End Get
            Set(ByVal value As Date)
                Me.endField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("BTDOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class BTDParamsType
        Inherits BTFParamsTyp
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BTUParamsType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BTDParamsType))>  _
    Public MustInherit Class BTFParamsTyp

        ''' <summary>
        ''' This is the shared base for BTUParamsType and BTDParamsType. Those subclasses add no
        ''' members and differ only in their root element names, BTUOrderParams and BTDOrderParams.
        ''' The XmlInclude attributes on this class let the serializer write and read either
        ''' subclass where the base type is declared. Because the class is MustInherit, it cannot be
        ''' created directly.
        ''' </summary>
        Private serviceField As RestrictedServiceType

        Private signatureFlagField As SignatureFlagType

        Private dateRangeField As DateRangeType

        ''' <summary>
        ''' Parameter is a flat repeated element. It is declared after DateRange, so the Parameter
        ''' elements follow the DateRange element in the output.
        ''' </summary>
        Private parameterField() As Parameter

        ''' <summary>
        ''' fileName is an XML attribute on the root element rather than a child element. It is left
        ''' out when Nothing.
        ''' </summary>
        Private fileNameField As String

        '''<remarks/>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SignatureFlag() As SignatureFlagType
            Get
                Return Me.signatureFlagField
            End Get
            Set(ByVal value As SignatureFlagType)
                Me.signatureFlagField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DateRange() As DateRangeType
            Get
                Return Me.dateRangeField
            End Get
            Set(ByVal value As DateRangeType)
                Me.dateRangeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Parameter")>  _
        Public Property Parameter() As Parameter()
            Get
                Return Me.parameterField
            End Get
            Set(ByVal value() As Parameter)
                Me.parameterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property fileName() As String
            Get
                Return Me.fileNameField
            End Get
            Set(ByVal value As String)
                Me.fileNameField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class DateRangeType

        ''' <summary>
        ''' This is a named copy of StandardOrderParamsTypeDateRange with the same date-only
        ''' formatting and the same 0001-01-01 output when unset. It is used by BTFParamsTyp.
        ''' </summary>
        Private startField As Date

        Private endField As Date

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set(ByVal value As Date)
                Me.startField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set(ByVal value As Date)
                Me.endField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("BTUOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class BTUParamsType
        Inherits BTFParamsTyp

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class ebicsUnsecuredRequest

        ''' <summary>
        ''' The header and body fields start as Nothing, but their getters create them on first
        ''' read. A caller can therefore write request.header.static without checking for Nothing
        ''' first.
        ''' </summary>
        Private headerField As ebicsUnsecuredRequestHeader

        Private bodyField As ebicsUnsecuredRequestBody

        ''' <summary>
        ''' Version and Revision default to "H005" and "1". Because they have no DefaultValue
        ''' attribute, both are always written as root attributes unless a caller sets them to
        ''' Nothing.
        ''' </summary>
        Private versionField As String = "H005"

        ''' <summary>
        ''' Revision carries a positiveInteger label but is stored as a String. A value such as "0"
        ''' is not rejected here.
        ''' </summary>
        Private revisionField As String = "1"

        '''<remarks/>
        Public Property header() As ebicsUnsecuredRequestHeader
            Get
                ' Reading the property creates an empty header when none exists. As a result,
                ' serializing an untouched request still writes a header element rather than
                ' leaving it out.
                If (Me.headerField Is Nothing) Then
                    Me.headerField = New ebicsUnsecuredRequestHeader()
                End If
                Return Me.headerField
            End Get
            Set(ByVal value As ebicsUnsecuredRequestHeader)
                ' Setting Nothing clears the field, but the next read of header creates a fresh
                ' empty instance again.
                Me.headerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property body() As ebicsUnsecuredRequestBody
            Get
                ' This creates the body on first read in the same way as header. Any serialization
                ' pass therefore produces a body element.
                If (Me.bodyField Is Nothing) Then
                    Me.bodyField = New ebicsUnsecuredRequestBody()
                End If
                Return Me.bodyField
            End Get
            Set(ByVal value As ebicsUnsecuredRequestBody)
                Me.bodyField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As String)
                Me.versionField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Revision() As String
            Get
                Return Me.revisionField
            End Get
            Set(ByVal value As String)
                Me.revisionField = value
            End Set
        End Property

        ''' <summary>
        ''' This is written as the xsi:schemaLocation attribute in the XML Schema instance
        ''' namespace. XmlSerializer includes only read/write properties, so the empty setter is
        ''' needed to get the attribute written. During deserialization, the setter receives the
        ''' incoming value and drops it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>
        Public Property XSDSchemaLocation As String
            Get
                ' The getter always returns this fixed pair of namespace and schema file name,
                ' whatever was set or read.
                Return "urn:org:ebics:H005 ebics_keymgmt_request_H005.xsd"
            End Get
            Set(value As String)
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class ebicsUnsecuredRequestHeader

        ''' <summary>
        ''' static is created on first read so that the header always carries a static part. The
        ''' brackets allow the reserved word as a property name, and the element is still named
        ''' static.
        ''' </summary>
        Private staticField As UnsecuredRequestStaticHeaderType

        ''' <summary>
        ''' Unlike static, mutable has no lazy creation. If a caller never assigns it, it stays
        ''' Nothing and XmlSerializer writes no mutable element.
        ''' </summary>
        Private mutableField As EmptyMutableHeaderType

        ''' <summary>
        ''' authenticate starts as True and has no DefaultValue attribute. It is therefore always
        ''' written as authenticate="true" unless a caller sets it to False.
        ''' </summary>
        Private authenticateField As Boolean = True

        '''<remarks/>
        Public Property [static]() As UnsecuredRequestStaticHeaderType
            Get
                If (Me.staticField Is Nothing) Then
                    Me.staticField = New UnsecuredRequestStaticHeaderType()
                End If
                Return Me.staticField
            End Get
            Set(ByVal value As UnsecuredRequestStaticHeaderType)
                Me.staticField = value
            End Set
        End Property

        '''<remarks/>
        Public Property mutable() As EmptyMutableHeaderType
            Get
                ' This returns the field as it is, so callers must assign an instance before
                ' setting any of its members, or the call fails on Nothing.
                Return Me.mutableField
            End Get
            Set(ByVal value As EmptyMutableHeaderType)
                Me.mutableField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property authenticate() As Boolean
            Get
                Return Me.authenticateField
            End Get
            Set(ByVal value As Boolean)
                Me.authenticateField = value
            End Set
        End Property
    End Class

End Namespace
