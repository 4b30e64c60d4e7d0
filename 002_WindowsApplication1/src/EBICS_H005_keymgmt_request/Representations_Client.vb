' Maps the order data returned for the HPB, HPD and HTD key-management requests onto plain classes
' that the framework XmlSerializer reads and writes. HPBResponseOrderData, HPDResponseOrderData
' and HTDResponseOrderData are the three root elements declared here. HPB holds the bank's public
' key infos and host ID. HPD holds access URLs and protocol capability flags. HTD holds partner
' data (address, bank, accounts, authorised orders) and user data (ID, name, permissions). The
' classes contain no logic and share no state, so the serialization attributes alone decide
' element, attribute or text placement, names, namespaces and omitted defaults.
Namespace EBICS_H005_keymgmt_request

''' <summary>
''' Partner section of the HTD data: an address, bank info, then any number of accounts and
''' authorised orders. AddressInfo and BankInfo carry no XmlElement name, so the serializer names
''' their elements after the properties, in this class's namespace. When no Order is given, members
''' are written in declaration order, so reordering properties changes the element order in the
''' output. Serializable allows runtime serialization, and DebuggerStepThrough makes the debugger
''' step over these accessors.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class PartnerInfoType
    
    ''' <summary>
    ''' Nothing leaves the AddressInfo element out when writing, and the field stays Nothing when
    ''' the input has no such element.
    ''' </summary>
    Private addressInfoField As AddressInfoType
    
    Private bankInfoField As BankInfoType
    
    Private accountInfoField() As PartnerInfoTypeAccountInfo
    
    Private orderInfoField() As AuthOrderInfoType
    
    Public Property AddressInfo() As AddressInfoType
        Get
            Return Me.addressInfoField
        End Get
        Set
            Me.addressInfoField = Value
        End Set
    End Property
    
    Public Property BankInfo() As BankInfoType
        Get
            Return Me.bankInfoField
        End Get
        Set
            Me.bankInfoField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Flat list: each array item is written as its own AccountInfo element directly inside the
    ''' partner element, with no wrapping element. A Nothing array writes no AccountInfo elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AccountInfo")>  _
    Public Property AccountInfo() As PartnerInfoTypeAccountInfo()
        Get
            Return Me.accountInfoField
        End Get
        Set
            Me.accountInfoField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Same flat layout as AccountInfo: one OrderInfo element per array item, in array order, with
    ''' no wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrderInfo")>  _
    Public Property OrderInfo() As AuthOrderInfoType()
        Get
            Return Me.orderInfoField
        End Get
        Set
            Me.orderInfoField = Value
        End Set
    End Property
End Class

''' <summary>
''' Postal address of the partner, held as strings. The DataType values tag each element with the
''' XSD string subtype it uses. A Nothing string leaves its element out.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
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
    
    ''' <summary>
    ''' On read, collects any child elements that match none of the named properties. On write,
    ''' these elements go back out in this member's place after the named ones, so extra content
    ''' survives a round trip unchanged.
    ''' </summary>
    Private anyField() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property Street() As String
        Get
            Return Me.streetField
        End Get
        Set
            Me.streetField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property PostCode() As String
        Get
            Return Me.postCodeField
        End Get
        Set
            Me.postCodeField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property City() As String
        Get
            Return Me.cityField
        End Get
        Set
            Me.cityField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property Region() As String
        Get
            Return Me.regionField
        End Get
        Set
            Me.regionField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property Country() As String
        Get
            Return Me.countryField
        End Get
        Set
            Me.countryField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
End Class

''' <summary>
''' Bank section of the partner data: a host ID, any number of Parameter elements and any
''' unrecognised elements, in that order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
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
            Me.hostIDField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Flat repeated Parameter elements written directly inside the bank info element, one per
    ''' array item, in array order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Parameter")>  _
    Public Property Parameter() As Parameter()
        Get
            Return Me.parameterField
        End Get
        Set
            Me.parameterField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Catch-all for unrecognised child elements, kept and rewritten as in AddressInfoType.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
End Class

''' <summary>
''' One account entry of the partner. The inherited AccountType supplies number, bank code, holder,
''' currency and description. This class adds usage order types, extra elements and an ID attribute.
''' The serializer writes inherited members before these added ones. AnonymousType marks the class
''' as the inline type of the AccountInfo element, not a named schema type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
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
    ''' Unlike the flat arrays elsewhere, XmlArrayItem makes this a wrapped list: a UsageOrderTypes
    ''' element holding one Service element per array item. IsNullable False means a Nothing item is
    ''' written as no element at all, not as an xsi:nil element.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Service", IsNullable:=false)>  _
    Public Property UsageOrderTypes() As RestrictedServiceType()
        Get
            Return Me.usageOrderTypesField
        End Get
        Set
            Me.usageOrderTypesField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as an attribute on the AccountInfo element, not as a child element. A Nothing value
    ''' leaves the attribute out.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
    Public Property ID() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = Value
        End Set
    End Property
End Class

''' <summary>
''' Common account shape: an account number and a bank code, each in international or national form,
''' plus a holder name and currency and description attributes. XmlInclude registers
''' PreValidationAccountAuthType, so the serializer can write and read that subclass wherever an
''' AccountType is expected, tagging it with xsi:type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreValidationAccountAuthType))>  _
Public Class AccountType
    
    ''' <summary>
    ''' Holds AccountTypeAccountNumber and AccountTypeNationalAccountNumber objects, mixed in any
    ''' order. When writing, each item's runtime type picks the element name. When reading, the
    ''' element name picks the type to create.
    ''' </summary>
    Private itemsField() As Object
    
    ''' <summary>
    ''' Same choice scheme as Items, but for bank codes: AccountTypeBankCode becomes BankCode and
    ''' AccountTypeNationalBankCode becomes NationalBankCode.
    ''' </summary>
    Private items1Field() As Object
    
    Private accountHolderField As String
    
    Private currencyField As String
    
    Private descriptionField As String
    
    ''' <summary>
    ''' Presets Currency to EUR to match the DefaultValue on Currency. The serializer omits a
    ''' currency equal to EUR when writing, so this preset is what restores EUR when the attribute
    ''' is absent on reading. Example: Currency EUR writes no attribute and reads back as EUR, while
    ''' Currency CHF writes Currency="CHF" and reads back as CHF.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.currencyField = "EUR"
    End Sub
    
    ''' <summary>
    ''' Any object whose type is not one of the two listed here makes serialization fail, because
    ''' only these types map to element names.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AccountTypeAccountNumber)),  _
     System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AccountTypeNationalAccountNumber))>  _
    Public Property Items() As Object()
        Get
            Return Me.itemsField
        End Get
        Set
            Me.itemsField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AccountTypeBankCode)),  _
     System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AccountTypeNationalBankCode))>  _
    Public Property Items1() As Object()
        Get
            Return Me.items1Field
        End Get
        Set
            Me.items1Field = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property AccountHolder() As String
        Get
            Return Me.accountHolderField
        End Get
        Set
            Me.accountHolderField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' The DefaultValue and the constructor preset must change together. If only one changes, a
    ''' currency equal to the old default is still dropped on write but reads back as a different
    ''' value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"),  _
     System.ComponentModel.DefaultValueAttribute("EUR")>  _
    Public Property Currency() As String
        Get
            Return Me.currencyField
        End Get
        Set
            Me.currencyField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = Value
        End Set
    End Property
End Class

''' <summary>
''' Account number in international form. The number is the element's text, and the international
''' flag is an attribute on the same element. AnonymousType makes it the inline type of the
''' AccountNumber element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class AccountTypeAccountNumber
    
    Private internationalField As Boolean
    
    Private valueField As String
    
    ''' <summary>
    ''' Sets False to match DefaultValue(False). So the international attribute is written only when
    ''' True, and an element without it reads back as False.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.internationalField = false
    End Sub
    
    <System.Xml.Serialization.XmlAttributeAttribute(),  _
     System.ComponentModel.DefaultValueAttribute(false)>  _
    Public Property international() As Boolean
        Get
            Return Me.internationalField
        End Get
        Set
            Me.internationalField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlText makes this the element's text content rather than a child element. The serializer
    ''' allows only one such member per class, so the other data must be attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = Value
        End Set
    End Property
End Class

''' <summary>
''' National form of the account number: a format attribute plus the number as text. It has no flag
''' and no preset, so a Nothing format simply leaves the attribute out.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class AccountTypeNationalAccountNumber
    
    Private formatField As String
    
    Private valueField As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
    Public Property format() As String
        Get
            Return Me.formatField
        End Get
        Set
            Me.formatField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = Value
        End Set
    End Property
End Class

''' <summary>
''' Bank code element: the code as text, an international attribute written only when True, and an
''' optional Prefix attribute, which is left out when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class AccountTypeBankCode
    
    Private internationalField As Boolean
    
    Private prefixField As String
    
    Private valueField As String
    
    ''' <summary>
    ''' Same False preset as AccountTypeAccountNumber, kept in step with the DefaultValue on
    ''' international.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.internationalField = false
    End Sub
    
    <System.Xml.Serialization.XmlAttributeAttribute(),  _
     System.ComponentModel.DefaultValueAttribute(false)>  _
    Public Property international() As Boolean
        Get
            Return Me.internationalField
        End Get
        Set
            Me.internationalField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
    Public Property Prefix() As String
        Get
            Return Me.prefixField
        End Get
        Set
            Me.prefixField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = Value
        End Set
    End Property
End Class

''' <summary>
''' National bank code with the same layout as the national account number: a format attribute plus
''' the code as text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class AccountTypeNationalBankCode
    
    Private formatField As String
    
    Private valueField As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
    Public Property format() As String
        Get
            Return Me.formatField
        End Get
        Set
            Me.formatField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = Value
        End Set
    End Property
End Class

''' <summary>
''' Account shape extended with an Amount element. It is reached through the XmlInclude on
''' AccountType and is written with an xsi:type marker there. Its Amount element follows all
''' inherited account members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class PreValidationAccountAuthType
    Inherits AccountType
    
    ''' <summary>
    ''' Nothing leaves the Amount element out. When present, its currency follows the AmountType
    ''' default scheme.
    ''' </summary>
    Private amountField As AmountType
    
    Public Property Amount() As AmountType
        Get
            Return Me.amountField
        End Get
        Set
            Me.amountField = Value
        End Set
    End Property
End Class

''' <summary>
''' Money amount: the Decimal value is the element's text, and the currency is an attribute
''' defaulting to EUR. It uses the same preset-plus-DefaultValue scheme as AccountType.Currency, so
''' EUR is never written and an absent attribute reads back as EUR.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class AmountType
    
    Private currencyField As String
    
    ''' <summary>
    ''' Decimal cannot be Nothing, so an AmountType object always writes a number, 0 when never set.
    ''' Element text that is empty or not numeric makes reading fail instead of yielding 0.
    ''' </summary>
    Private valueField As Decimal
    
    Public Sub New()
        MyBase.New()
        Me.currencyField = "EUR"
    End Sub
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"),  _
     System.ComponentModel.DefaultValueAttribute("EUR")>  _
    Public Property Currency() As String
        Get
            Return Me.currencyField
        End Get
        Set
            Me.currencyField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlTextAttribute()>  _
    Public Property Value() As Decimal
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = Value
        End Set
    End Property
End Class

''' <summary>
''' One order the partner is authorised for: an admin order type, a Service, a description, the
''' number of signatures required and any unrecognised elements, in that order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class AuthOrderInfoType
    
    Private adminOrderTypeField As String
    
    Private serviceField As RestrictedServiceType
    
    Private descriptionField As String
    
    Private numSigRequiredField As String
    
    Private anyField() As System.Xml.XmlElement
    
    ''' <summary>
    ''' Presets the signature count to the text "0" to match the DefaultValue. So a count of "0" is
    ''' not written, and an order without NumSigRequired reads back as "0" rather than Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.numSigRequiredField = "0"
    End Sub
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property AdminOrderType() As String
        Get
            Return Me.adminOrderTypeField
        End Get
        Set
            Me.adminOrderTypeField = Value
        End Set
    End Property
    
    Public Property Service() As RestrictedServiceType
        Get
            Return Me.serviceField
        End Get
        Set
            Me.serviceField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Held as a String because the serializer maps the nonNegativeInteger schema type to String.
    ''' The value is neither parsed nor range-checked here, so callers convert it themselves, e.g.
    ''' CInt(NumSigRequired). The default check compares strings: "0" is omitted, but "00" is still
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger"),  _
     System.ComponentModel.DefaultValueAttribute("0")>  _
    Public Property NumSigRequired() As String
        Get
            Return Me.numSigRequiredField
        End Get
        Set
            Me.numSigRequiredField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
End Class

''' <summary>
''' User section of the HTD data: the user ID with its status, the user's name, any number of
''' permissions and any unrecognised elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class UserInfoType
    
    ''' <summary>
    ''' Nothing leaves the UserID element out. When present, the ID and its status travel together
    ''' in one element.
    ''' </summary>
    Private userIDField As UserInfoTypeUserID
    
    Private nameField As String
    
    Private permissionField() As UserPermissionType
    
    Private anyField() As System.Xml.XmlElement
    
    Public Property UserID() As UserInfoTypeUserID
        Get
            Return Me.userIDField
        End Get
        Set
            Me.userIDField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Flat repeated Permission elements, one per array item, in array order, with no wrapping
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Permission")>  _
    Public Property Permission() As UserPermissionType()
        Get
            Return Me.permissionField
        End Get
        Set
            Me.permissionField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
End Class

''' <summary>
''' User ID element: the ID itself is the element's text, and Status is an attribute on the same
''' element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class UserInfoTypeUserID
    
    Private statusField As String
    
    Private valueField As String
    
    ''' <summary>
    ''' A nonNegativeInteger attribute held as a String, like NumSigRequired, and not validated
    ''' here. It has no default or preset, so a Nothing value leaves the attribute out.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
    Public Property Status() As String
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = Value
        End Set
    End Property
End Class

''' <summary>
''' One permission of the user. Admin order type, service, account ID, maximum amount and
''' unrecognised content are child elements. AuthorisationLevel and any unknown attributes sit on
''' the Permission element itself.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class UserPermissionType
    
    Private adminOrderTypeField As String
    
    Private serviceField As RestrictedServiceType
    
    Private accountIDField As String
    
    ''' <summary>
    ''' Nothing leaves the MaxAmount element out. When present, the amount's currency is written
    ''' only if it differs from EUR.
    ''' </summary>
    Private maxAmountField As AmountType
    
    Private anyField() As System.Xml.XmlElement
    
    Private authorisationLevelField As AuthorisationLevelType
    
    ''' <summary>
    ''' The serializer writes the AuthorisationLevel attribute only while this flag is True. On
    ''' reading, it sets the flag True when the attribute is present. Setting AuthorisationLevel
    ''' without also setting this flag therefore writes nothing.
    ''' </summary>
    Private authorisationLevelFieldSpecified As Boolean
    
    Private anyAttrField() As System.Xml.XmlAttribute
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property AdminOrderType() As String
        Get
            Return Me.adminOrderTypeField
        End Get
        Set
            Me.adminOrderTypeField = Value
        End Set
    End Property
    
    Public Property Service() As RestrictedServiceType
        Get
            Return Me.serviceField
        End Get
        Set
            Me.serviceField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property AccountID() As String
        Get
            Return Me.accountIDField
        End Get
        Set
            Me.accountIDField = Value
        End Set
    End Property
    
    Public Property MaxAmount() As AmountType
        Get
            Return Me.maxAmountField
        End Get
        Set
            Me.maxAmountField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property AuthorisationLevel() As AuthorisationLevelType
        Get
            Return Me.authorisationLevelField
        End Get
        Set
            Me.authorisationLevelField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML; the serializer uses it only to decide
    ''' whether AuthorisationLevel is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AuthorisationLevelSpecified() As Boolean
        Get
            Return Me.authorisationLevelFieldSpecified
        End Get
        Set
            Me.authorisationLevelFieldSpecified = Value
        End Set
    End Property
    
    ''' <summary>
    ''' On read, collects attributes on the Permission element that match no named attribute. On
    ''' write, they are emitted again, so unknown attributes are kept.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public Property AnyAttr() As System.Xml.XmlAttribute()
        Get
            Return Me.anyAttrField
        End Get
        Set
            Me.anyAttrField = Value
        End Set
    End Property
End Class

''' <summary>
''' Root of the HPB order data. XmlRoot names the document element HPBResponseOrderData in the H005
''' namespace when this class is serialized as a whole document. It holds the authentication,
''' encryption and signature public key infos, the host ID and any unrecognised elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HPBResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HPBResponseOrderDataType
    
    Private authenticationPubKeyInfoField As AuthenticationPubKeyInfoType
    
    Private encryptionPubKeyInfoField As EncryptionPubKeyInfoType
    
    Private signaturePubKeyInfoField As SignaturePubKeyInfoType
    
    Private hostIDField As String
    
    Private anyField() As System.Xml.XmlElement
    
    Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType
        Get
            Return Me.authenticationPubKeyInfoField
        End Get
        Set
            Me.authenticationPubKeyInfoField = Value
        End Set
    End Property
    
    Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType
        Get
            Return Me.encryptionPubKeyInfoField
        End Get
        Set
            Me.encryptionPubKeyInfoField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' This element alone is placed in a different XML namespace from its siblings. So a
    ''' SignaturePubKeyInfo element in the H005 namespace does not fill this property on read and is
    ''' collected in Any instead.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.ebics.org/S002")>  _
    Public Property SignaturePubKeyInfo() As SignaturePubKeyInfoType
        Get
            Return Me.signaturePubKeyInfoField
        End Get
        Set
            Me.signaturePubKeyInfoField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property HostID() As String
        Get
            Return Me.hostIDField
        End Get
        Set
            Me.hostIDField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Unrecognised elements, including any that fail to match a named property only by namespace,
    ''' are kept here and written back.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
End Class

''' <summary>
''' Root of the HPD order data: access parameters followed by protocol parameters. There is no Any
''' member at this level, so unknown child elements of the root are not kept on read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HPDResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HPDResponseOrderDataType
    
    Private accessParamsField As HPDAccessParamsType
    
    Private protocolParamsField As HPDProtocolParamsType
    
    Public Property AccessParams() As HPDAccessParamsType
        Get
            Return Me.accessParamsField
        End Get
        Set
            Me.accessParamsField = Value
        End Set
    End Property
    
    Public Property ProtocolParams() As HPDProtocolParamsType
        Get
            Return Me.protocolParamsField
        End Get
        Set
            Me.protocolParamsField = Value
        End Set
    End Property
End Class

''' <summary>
''' Access parameters: any number of URL elements, the institute name, the host ID and any
''' unrecognised elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class HPDAccessParamsType
    
    Private uRLField() As HPDAccessParamsTypeURL
    
    Private instituteField As String
    
    Private hostIDField As String
    
    Private anyField() As System.Xml.XmlElement
    
    ''' <summary>
    ''' Flat repeated URL elements written directly inside the access parameters, in array order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("URL")>  _
    Public Property URL() As HPDAccessParamsTypeURL()
        Get
            Return Me.uRLField
        End Get
        Set
            Me.uRLField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
    Public Property Institute() As String
        Get
            Return Me.instituteField
        End Get
        Set
            Me.instituteField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
    Public Property HostID() As String
        Get
            Return Me.hostIDField
        End Get
        Set
            Me.hostIDField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
End Class

''' <summary>
''' One URL entry: the address is the element's text, with an optional valid_from attribute.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HPDAccessParamsTypeURL
    
    Private valid_fromField As Date
    
    ''' <summary>
    ''' valid_from is a Date and can never be Nothing, so this flag decides whether the attribute is
    ''' written at all. A date set while the flag is False is dropped on write. When the attribute
    ''' is present on read, the serializer sets the flag True.
    ''' </summary>
    Private valid_fromFieldSpecified As Boolean
    
    Private valueField As String
    
    ''' <summary>
    ''' With no DataType given, the Date is written in the xs:dateTime format.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property valid_from() As Date
        Get
            Return Me.valid_fromField
        End Get
        Set
            Me.valid_fromField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property valid_fromSpecified() As Boolean
        Get
            Return Me.valid_fromFieldSpecified
        End Get
        Set
            Me.valid_fromFieldSpecified = Value
        End Set
    End Property
    
    ''' <summary>
    ''' An anyURI value held as a String; it is stored as received and not parsed into a URI object.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="anyURI")>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = Value
        End Set
    End Property
End Class

''' <summary>
''' Protocol capabilities: a Version block and four capability elements, each with its own supported
''' flag, then any unrecognised elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class HPDProtocolParamsType
    
    ''' <summary>
    ''' Nothing leaves the Version element out. The same applies to each capability element below.
    ''' </summary>
    Private versionField As HPDVersionType
    
    Private recoveryField As HPDProtocolParamsTypeRecovery
    
    Private preValidationField As HPDProtocolParamsTypePreValidation
    
    Private clientDataDownloadField As HPDProtocolParamsTypeClientDataDownload
    
    Private downloadableOrderDataField As HPDProtocolParamsTypeDownloadableOrderData
    
    Private anyField() As System.Xml.XmlElement
    
    Public Property Version() As HPDVersionType
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = Value
        End Set
    End Property
    
    Public Property Recovery() As HPDProtocolParamsTypeRecovery
        Get
            Return Me.recoveryField
        End Get
        Set
            Me.recoveryField = Value
        End Set
    End Property
    
    Public Property PreValidation() As HPDProtocolParamsTypePreValidation
        Get
            Return Me.preValidationField
        End Get
        Set
            Me.preValidationField = Value
        End Set
    End Property
    
    Public Property ClientDataDownload() As HPDProtocolParamsTypeClientDataDownload
        Get
            Return Me.clientDataDownloadField
        End Get
        Set
            Me.clientDataDownloadField = Value
        End Set
    End Property
    
    Public Property DownloadableOrderData() As HPDProtocolParamsTypeDownloadableOrderData
        Get
            Return Me.downloadableOrderDataField
        End Get
        Set
            Me.downloadableOrderDataField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
End Class

''' <summary>
''' Version strings for the protocol, authentication, encryption and signature. These are plain
''' string elements with no DataType, stored as received.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
Public Class HPDVersionType
    
    Private protocolField As String
    
    Private authenticationField As String
    
    Private encryptionField As String
    
    Private signatureField As String
    
    Private anyField() As System.Xml.XmlElement
    
    Public Property Protocol() As String
        Get
            Return Me.protocolField
        End Get
        Set
            Me.protocolField = Value
        End Set
    End Property
    
    Public Property Authentication() As String
        Get
            Return Me.authenticationField
        End Get
        Set
            Me.authenticationField = Value
        End Set
    End Property
    
    Public Property Encryption() As String
        Get
            Return Me.encryptionField
        End Get
        Set
            Me.encryptionField = Value
        End Set
    End Property
    
    Public Property Signature() As String
        Get
            Return Me.signatureField
        End Get
        Set
            Me.signatureField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
End Class

''' <summary>
''' Capability element whose supported attribute defaults to True in both the constructor and
''' DefaultValue. A True flag writes an empty Recovery element; only False writes supported="false".
''' An element without the attribute reads back as True. AnyAttr keeps any other attributes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HPDProtocolParamsTypeRecovery
    
    Private supportedField As Boolean
    
    Private anyAttrField() As System.Xml.XmlAttribute
    
    Public Sub New()
        MyBase.New()
        Me.supportedField = true
    End Sub
    
    <System.Xml.Serialization.XmlAttributeAttribute(),  _
     System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Property supported() As Boolean
        Get
            Return Me.supportedField
        End Get
        Set
            Me.supportedField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public Property AnyAttr() As System.Xml.XmlAttribute()
        Get
            Return Me.anyAttrField
        End Get
        Set
            Me.anyAttrField = Value
        End Set
    End Property
End Class

''' <summary>
''' Same shape and True default as HPDProtocolParamsTypeRecovery, applied to the PreValidation
''' element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HPDProtocolParamsTypePreValidation
    
    Private supportedField As Boolean
    
    Private anyAttrField() As System.Xml.XmlAttribute
    
    Public Sub New()
        MyBase.New()
        Me.supportedField = true
    End Sub
    
    <System.Xml.Serialization.XmlAttributeAttribute(),  _
     System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Property supported() As Boolean
        Get
            Return Me.supportedField
        End Get
        Set
            Me.supportedField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public Property AnyAttr() As System.Xml.XmlAttribute()
        Get
            Return Me.anyAttrField
        End Get
        Set
            Me.anyAttrField = Value
        End Set
    End Property
End Class

''' <summary>
''' Same shape and True default as HPDProtocolParamsTypeRecovery, applied to the ClientDataDownload
''' element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HPDProtocolParamsTypeClientDataDownload
    
    Private supportedField As Boolean
    
    Private anyAttrField() As System.Xml.XmlAttribute
    
    Public Sub New()
        MyBase.New()
        Me.supportedField = true
    End Sub
    
    <System.Xml.Serialization.XmlAttributeAttribute(),  _
     System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Property supported() As Boolean
        Get
            Return Me.supportedField
        End Get
        Set
            Me.supportedField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public Property AnyAttr() As System.Xml.XmlAttribute()
        Get
            Return Me.anyAttrField
        End Get
        Set
            Me.anyAttrField = Value
        End Set
    End Property
End Class

''' <summary>
''' Same shape and True default as HPDProtocolParamsTypeRecovery, applied to the
''' DownloadableOrderData element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
Public Class HPDProtocolParamsTypeDownloadableOrderData
    
    Private supportedField As Boolean
    
    Private anyAttrField() As System.Xml.XmlAttribute
    
    Public Sub New()
        MyBase.New()
        Me.supportedField = true
    End Sub
    
    <System.Xml.Serialization.XmlAttributeAttribute(),  _
     System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Property supported() As Boolean
        Get
            Return Me.supportedField
        End Get
        Set
            Me.supportedField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public Property AnyAttr() As System.Xml.XmlAttribute()
        Get
            Return Me.anyAttrField
        End Get
        Set
            Me.anyAttrField = Value
        End Set
    End Property
End Class

''' <summary>
''' Root of the HTD order data. The document element name comes from XmlRoot, not from the class
''' name, so it is HTDResponseOrderData. It holds the partner section, the user section and any
''' unrecognised elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
 System.Xml.Serialization.XmlRootAttribute("HTDResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
Public Class HTDReponseOrderDataType
    
    ''' <summary>
    ''' Nothing leaves the PartnerInfo element out; the same applies to UserInfo below.
    ''' </summary>
    Private partnerInfoField As PartnerInfoType
    
    Private userInfoField As UserInfoType
    
    Private anyField() As System.Xml.XmlElement
    
    Public Property PartnerInfo() As PartnerInfoType
        Get
            Return Me.partnerInfoField
        End Get
        Set
            Me.partnerInfoField = Value
        End Set
    End Property
    
    Public Property UserInfo() As UserInfoType
        Get
            Return Me.userInfoField
        End Get
        Set
            Me.userInfoField = Value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = Value
        End Set
    End Property
End Class
End Namespace
