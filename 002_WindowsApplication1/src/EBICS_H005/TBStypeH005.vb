' Defines plain data classes that XmlSerializer maps to and from XML in the urn:org:ebics:H005
' namespace, each property being a bare getter and setter over a private field with no checks of
' its own. The attributes on each property decide how it appears in XML: as a child element, an
' attribute, element text, or a catch-all for unrecognised content. PartnerInfoType sits at the
' top of a small tree here, holding an AddressInfoType, a BankInfoType, repeated
' PartnerInfoTypeAccountInfo entries that extend AccountType, and repeated AuthOrderInfoType
' entries. Fields whose property carries a DefaultValueAttribute start at that same value, so a
' freshly built object leaves those items out of the output until they are changed.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace EBICS_H005
    
    ''' <summary>
    ''' Holds one permission entry whose child elements are written in declaration order:
    ''' AdminOrderType, Service, AccountID, MaxAmount, then any extra elements. AuthorisationLevel
    ''' and unrecognised attributes sit on the element itself, and a member left as Nothing is
    ''' simply omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class UserPermissionType
        
        Private adminOrderTypeField As String
        
        Private serviceField As RestrictedServiceType
        
        Private accountIDField As String
        
        Private maxAmountField As AmountType
        
        Private anyField() As System.Xml.XmlElement
        
        Private authorisationLevelField As AuthorisationLevelType
        
        ''' <summary>
        ''' Paired with AuthorisationLevel under the serializer's "Specified" naming pattern. It
        ''' starts False, so the attribute is left out until this is set True, even when
        ''' AuthorisationLevel already holds a value.
        ''' </summary>
        Private authorisationLevelFieldSpecified As Boolean
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' DataType token only tells the serializer the schema type; the value is kept as an
        ''' ordinary String and nothing here trims or checks it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property AdminOrderType() As String
            Get
                Return Me.adminOrderTypeField
            End Get
            Set
                Me.adminOrderTypeField = value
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
        Public Property AccountID() As String
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        Public Property MaxAmount() As AmountType
            Get
                Return Me.maxAmountField
            End Get
            Set
                Me.maxAmountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' On read, collects every child element that no other property claims and writes them back
        ''' unchanged, so extension content survives a read-modify-write round trip.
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
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AuthorisationLevel() As AuthorisationLevelType
            Get
                Return Me.authorisationLevelField
            End Get
            Set
                Me.authorisationLevelField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. When reading, the serializer sets it
        ''' True only if the AuthorisationLevel attribute was present, which lets callers tell an
        ''' absent attribute from one holding the type's default value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AuthorisationLevelSpecified() As Boolean
            Get
                Return Me.authorisationLevelFieldSpecified
            End Get
            Set
                Me.authorisationLevelFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same round-trip role as Any, but for attributes on this element that no other property
        ''' maps.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class AuthOrderInfoType
        
        Private adminOrderTypeField As String
        
        Private serviceField As RestrictedServiceType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Starts at "0" to match the DefaultValue on NumSigRequired, so a new object writes no
        ''' NumSigRequired element. Setting it to "2", for example, produces a NumSigRequired
        ''' element with text 2.
        ''' </summary>
        Private numSigRequiredField As String = "0"
        
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property AdminOrderType() As String
            Get
                Return Me.adminOrderTypeField
            End Get
            Set
                Me.adminOrderTypeField = value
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
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held as a String although the schema type is nonNegativeInteger, so the text is carried
        ''' as given. On read, an absent element leaves the initial "0" in place.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger"),  _
         System.ComponentModel.DefaultValueAttribute("0")>  _
        Public Property NumSigRequired() As String
            Get
                Return Me.numSigRequiredField
            End Get
            Set
                Me.numSigRequiredField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unclaimed child elements of an order entry are kept here so they can be written back.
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
    ''' XmlInclude registers PreValidationAccountAuthType with the serializer, so instances of it
    ''' can be written wherever an AccountType is declared; they are then tagged with an xsi:type
    ''' attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreValidationAccountAuthType))>  _
    Public Class AccountType
        
        Private itemsField() As Object
        
        Private items1Field() As Object
        
        Private accountHolderField As String
        
        ''' <summary>
        ''' Starts at "EUR" to match the DefaultValue on Currency, so a new account writes no
        ''' Currency attribute.
        ''' </summary>
        Private currencyField As String = "EUR"
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Each array entry becomes an AccountNumber or NationalAccountNumber element, chosen by
        ''' its runtime type (AccountTypeAccountNumber or AccountTypeNationalAccountNumber). An
        ''' entry of any other type makes serialization fail. On read, each element becomes an
        ''' instance of the matching class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AccountTypeAccountNumber)),  _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AccountTypeNationalAccountNumber))>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same type-driven choice for BankCode and NationalBankCode. Because of
        ''' declaration order, these elements follow the account number elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AccountTypeBankCode)),  _
         System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AccountTypeNationalBankCode))>  _
        Public Property Items1() As Object()
            Get
                Return Me.items1Field
            End Get
            Set
                Me.items1Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property AccountHolder() As String
            Get
                Return Me.accountHolderField
            End Get
            Set
                Me.accountHolderField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a Currency attribute only when it differs from "EUR". For instance, "CHF"
        ''' yields Currency="CHF" while "EUR" writes nothing. A missing attribute reads back as
        ''' "EUR" through the field initialiser.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"),  _
         System.ComponentModel.DefaultValueAttribute("EUR")>  _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Anonymous type used only as the content of a BankCode element, with international and Prefix
    ''' as attributes and Value as the element text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AccountTypeBankCode
        
        ''' <summary>
        ''' Initialised to False so that a new instance matches the DefaultValue and omits the
        ''' international attribute.
        ''' </summary>
        Private internationalField As Boolean = false
        
        Private prefixField As String
        
        Private valueField As String
        
        ''' <summary>
        ''' No name is given, so the XML attribute takes the property name exactly as spelled, in
        ''' lower case. It is written only when True.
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
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Prefix() As String
            Get
                Return Me.prefixField
            End Get
            Set
                Me.prefixField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlText maps this to the element's own text rather than to a child element. For example,
        ''' Prefix "X" with Value "123" gives a BankCode element with a Prefix attribute and text
        ''' 123.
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
    ''' Holds a HostID element, then zero or more Parameter elements, then any unrecognised
    ''' elements, in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class BankInfoType
        
        Private hostIDField As String
        
        Private parameterField() As Parameter
        
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property HostID() As String
            Get
                Return Me.hostIDField
            End Get
            Set
                Me.hostIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A named XmlElement on an array writes each entry as its own Parameter element directly
        ''' under the parent, with no wrapping element. A Nothing or empty array writes none.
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
    ''' Postal address data in which each member is optional text written as its own element in
    ''' declaration order, with Any keeping unrecognised trailing elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class AddressInfoType
        
        Private nameField As String
        
        Private streetField As String
        
        Private postCodeField As String
        
        Private cityField As String
        
        Private regionField As String
        
        Private countryField As String
        
        Private anyField() As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property Street() As String
            Get
                Return Me.streetField
            End Get
            Set
                Me.streetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property PostCode() As String
            Get
                Return Me.postCodeField
            End Get
            Set
                Me.postCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property Region() As String
            Get
                Return Me.regionField
            End Get
            Set
                Me.regionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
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
    ''' Holds an optional AddressInfo and BankInfo followed by repeated AccountInfo and OrderInfo
    ''' elements. It has no Any member, so unrecognised children of this element are not kept on
    ''' read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class PartnerInfoType
        
        Private addressInfoField As AddressInfoType
        
        Private bankInfoField As BankInfoType
        
        Private accountInfoField() As PartnerInfoTypeAccountInfo
        
        Private orderInfoField() As AuthOrderInfoType
        
        Public Property AddressInfo() As AddressInfoType
            Get
                Return Me.addressInfoField
            End Get
            Set
                Me.addressInfoField = value
            End Set
        End Property
        
        Public Property BankInfo() As BankInfoType
            Get
                Return Me.bankInfoField
            End Get
            Set
                Me.bankInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as repeated AccountInfo elements without a wrapper. Each one is read into a
        ''' PartnerInfoTypeAccountInfo, which also carries every AccountType member.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountInfo")>  _
        Public Property AccountInfo() As PartnerInfoTypeAccountInfo()
            Get
                Return Me.accountInfoField
            End Get
            Set
                Me.accountInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each OrderInfo element maps to an AuthOrderInfoType, so the NumSigRequired default of
        ''' "0" applies to each entry separately.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OrderInfo")>  _
        Public Property OrderInfo() As AuthOrderInfoType()
            Get
                Return Me.orderInfoField
            End Get
            Set
                Me.orderInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Extends AccountType, so the serializer writes the inherited elements (account and bank code
    ''' choices, AccountHolder) before UsageOrderTypes and this class's own Any elements. The ID
    ''' attribute is placed alongside the inherited Currency and Description attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class PartnerInfoTypeAccountInfo
        Inherits AccountType
        
        Private usageOrderTypesField() As RestrictedServiceType
        
        Private anyField() As System.Xml.XmlElement
        
        Private idField As String
        
        ''' <summary>
        ''' Unlike the flat arrays elsewhere, XmlArrayItem makes this a single UsageOrderTypes
        ''' wrapper element holding one Service element per entry. With IsNullable False, an entry
        ''' of Nothing produces no Service element and no xsi:nil marker.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Service", IsNullable:=false)>  _
        Public Property UsageOrderTypes() As RestrictedServiceType()
            Get
                Return Me.usageOrderTypesField
            End Get
            Set
                Me.usageOrderTypesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Declared in the subclass, so unrecognised elements inside AccountInfo are collected here
        ''' on read and written after UsageOrderTypes.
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
        
        ''' <summary>
        ''' Token-typed ID attribute of the AccountInfo element, written only when it is not
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
    End Class
End Namespace
