' Holds plain data classes that XmlSerializer maps to and from XML elements in the namespace
' urn:org:ebics:H005. HVUOrderDetailsType is the largest tree: it nests one HVUSigningInfoType, a
' repeated SignerInfoType list and one HVUOriginatorInfoType. HVTResponseOrderDataType nests
' HVTOrderInfoType entries, which carry HVTAccountInfoType accounts tied to AttributedAccountType
' through XmlInclude. HPDProtocolParamsType and HPDAccessParamsType describe server parameters:
' protocol version strings and a list of access URLs. Every accessor here just reads or writes its
' backing field, so the XML shape comes from the attributes, the field initializers and the order
' in which members are declared.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace EBICS_H005
    
    ''' <summary>
    ''' Serializable permits runtime serialization, DebuggerStepThrough makes the debugger step over
    ''' these trivial accessors, and XmlType places the type in the urn:org:ebics:H005 namespace.
    ''' The class declares no constructor, so it keeps the implicit public parameterless one that
    ''' XmlSerializer needs to create instances while reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVUSigningInfoType
        
        ''' <summary>
        ''' A plain Boolean with no Specified companion and no DefaultValue, so the attribute is
        ''' written on every serialization, for example readyToBeSigned="false" when it was never
        ''' set.
        ''' </summary>
        Private readyToBeSignedField As Boolean
        
        ''' <summary>
        ''' Held as text. The schema type positiveInteger travels only in the attribute's DataType,
        ''' and nothing in this class parses the value or checks that it is above zero.
        ''' </summary>
        Private numSigRequiredField As String
        
        Private numSigDoneField As String
        
        ''' <summary>
        ''' No name is given to the attribute, so the XML attribute takes the property name exactly,
        ''' lowercase first letter included; renaming the property would change the wire name.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property readyToBeSigned() As Boolean
            Get
                Return Me.readyToBeSignedField
            End Get
            Set
                Me.readyToBeSignedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing value leaves the attribute out entirely instead of writing an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property NumSigRequired() As String
            Get
                Return Me.numSigRequiredField
            End Get
            Set
                Me.numSigRequiredField = value
            End Set
        End Property
        
        ''' <summary>
        ''' nonNegativeInteger admits zero, unlike NumSigRequired. The class does not relate the two
        ''' counts, so callers must keep NumSigDone consistent with NumSigRequired themselves.
        ''' </summary>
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
    ''' Describes one signer. Properties without XmlAttribute become child elements named after the
    ''' property, emitted in declaration order, so reordering members changes the element sequence
    ''' in the output.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class SignerInfoType
        
        Private partnerIDField As String
        
        Private userIDField As String
        
        Private nameField As String
        
        ''' <summary>
        ''' Date is a value type, so Timestamp is always written as xs:dateTime; an unset field goes
        ''' out as the Date default (midnight, 1 January of year 1) rather than being omitted.
        ''' </summary>
        Private timestampField As Date
        
        ''' <summary>
        ''' No Specified flag accompanies this member, so the Permission element is written on every
        ''' serialization, even when it was never assigned.
        ''' </summary>
        Private permissionField As SignerInfoTypePermission
        
        ''' <summary>
        ''' Catch-all storage for child elements the other members do not match. These elements are
        ''' collected on read and written back on save, so extension content survives a round trip.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement
        
        ''' <summary>
        ''' token is the schema type named for the PartnerID element; the string itself is stored
        ''' exactly as assigned.
        ''' </summary>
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
        
        ''' <summary>
        ''' normalizedString is recorded only as the schema data type; this class performs no
        ''' whitespace processing on the name.
        ''' </summary>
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
        
        Public Property Permission() As SignerInfoTypePermission
            Get
                Return Me.permissionField
            End Get
            Set
                Me.permissionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing array writes no extra elements. An array's elements are appended after the
        ''' named members, following the declaration order.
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
    ''' Same members as SignerInfoType minus Permission, but a separate type, so an edit to one
    ''' class does not carry over to the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVUOriginatorInfoType
        
        Private partnerIDField As String
        
        Private userIDField As String
        
        Private nameField As String
        
        Private timestampField As Date
        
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
    ''' Root of the order-details tree. Its nested SigningInfo, SignerInfo and OriginatorInfo
    ''' objects each serialize as child elements in the order the properties are declared below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVUOrderDetailsType
        
        Private serviceField As RestrictedServiceType
        
        Private orderIDField As String
        
        ''' <summary>
        ''' Kept as a string carrying the positiveInteger schema type; no numeric conversion or
        ''' range check happens here.
        ''' </summary>
        Private orderDataSizeField As String
        
        Private signingInfoField As HVUSigningInfoType
        
        Private signerInfoField() As SignerInfoType
        
        Private originatorInfoField As HVUOriginatorInfoType
        
        Private additionalOrderInfoField As String
        
        Private anyField() As System.Xml.XmlElement
        
        ''' <summary>
        ''' With no attribute, the element is named Service and its content comes from how
        ''' RestrictedServiceType is mapped.
        ''' </summary>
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
        
        Public Property SigningInfo() As HVUSigningInfoType
            Get
                Return Me.signingInfoField
            End Get
            Set
                Me.signingInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each array entry becomes its own sibling SignerInfo element with no wrapper element. Two
        ''' signers, for example, yield two consecutive SignerInfo elements between SigningInfo and
        ''' OriginatorInfo. Nothing or an empty array writes none.
        ''' </summary>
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
        
        ''' <summary>
        ''' Written as XmlAnyElement without the Attribute suffix, which the language resolves to
        ''' the same attribute class used by the other Any members.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElement()>  _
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
    ''' XmlInclude registers HVTAccountInfoType with the serializer wherever this type is mapped, so
    ''' HVTAccountInfoType instances can be read and written through it.
    ''' HVTOrderInfoType.AccountInfo relies on this.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlInclude(GetType(HVTAccountInfoType)),  _
     System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountType
        
        ''' <summary>
        ''' Holds the account-number choice group. The element name each item produces is decided by
        ''' the XmlElement attributes on Items, not by this field.
        ''' </summary>
        Private itemsField() As Object
        
        Private items1Field() As Object
        
        Private accountHolderField As AttributedAccountTypeAccountHolder
        
        ''' <summary>
        ''' The initializer and the DefaultValue on Currency must agree. A missing currency
        ''' attribute on read leaves "EUR" from here, matching what the serializer omits on write.
        ''' </summary>
        Private currencyField As String = "EUR"
        
        Private descriptionField As String
        
        ''' <summary>
        ''' A typed choice: each item's runtime type selects its element name. An
        ''' AttributedAccountTypeAccountNumber is written as AccountNumber and an
        ''' AttributedAccountTypeNationalAccountNumber as NationalAccountNumber. Any other object
        ''' type makes XmlSerializer throw InvalidOperationException when writing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AttributedAccountTypeAccountNumber)),  _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AttributedAccountTypeNationalAccountNumber))>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A second choice array for bank codes, mapped the same way as Items. Keeping it separate
        ''' from Items puts all account-number elements before all bank-code elements in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AttributedAccountTypeBankCode)),  _
         System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AttributedAccountTypeNationalBankCode))>  _
        Public Property Items1() As Object()
            Get
                Return Me.items1Field
            End Get
            Set
                Me.items1Field = value
            End Set
        End Property
        
        Public Property AccountHolder() As AttributedAccountTypeAccountHolder
            Get
                Return Me.accountHolderField
            End Get
            Set
                Me.accountHolderField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DefaultValue makes XmlSerializer skip the attribute when the value equals "EUR". Setting
        ''' Currency to "EUR" therefore writes no currency attribute, while "USD" writes
        ''' Currency="USD".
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
    ''' AnonymousType marks this class as the unnamed complex type of the AccountNumber element, so
    ''' it has no schema type name of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeAccountNumber
        
        Private roleField As AccountNumberRoleType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Paired with DefaultValue(false) on the property: false is never written, and reading XML
        ''' without the attribute keeps false from this initializer.
        ''' </summary>
        Private internationalField As Boolean = false
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Role() As AccountNumberRoleType
            Get
                Return Me.roleField
            End Get
            Set
                Me.roleField = value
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
        
        ''' <summary>
        ''' The lowercase property name becomes the attribute name; only the value true appears in
        ''' the output.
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
        ''' XmlText puts Value in the element's text content, next to its attributes. For example,
        ''' Value "12345" with international True serializes as an AccountNumber element with
        ''' international="true" and text 12345.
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
    ''' Unnamed type of the BankCode element; it mirrors AttributedAccountTypeAccountNumber and adds
    ''' an optional Prefix attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeBankCode
        
        Private roleField As BankCodeRoleType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Same pairing of initializer and DefaultValue(false) as in the account-number class: a
        ''' false value is omitted on write and restored on read.
        ''' </summary>
        Private internationalField As Boolean = false
        
        Private prefixField As String
        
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
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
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
        ''' A reference type with no default, so Nothing omits the Prefix attribute and any other
        ''' value, including an empty string, is written.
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
        
        ''' <summary>
        ''' Text content of the BankCode element, marked with the token schema type; the string is
        ''' emitted as assigned.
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
    ''' One order entry. Its accounts, execution date, amount and descriptions become child elements
    ''' in declaration order after MsgName.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTOrderInfoType
        
        Private msgNameField As MessageType
        
        ''' <summary>
        ''' Array element type is HVTAccountInfoType; the XmlInclude on AttributedAccountType is
        ''' what lets the serializer map these entries alongside that base mapping.
        ''' </summary>
        Private accountInfoField() As HVTAccountInfoType
        
        Private executionDateField As HVTOrderInfoTypeExecutionDate
        
        Private amountField As HVTOrderInfoTypeAmount
        
        Private descriptionField() As HVTOrderInfoTypeDescription
        
        Private anyField() As System.Xml.XmlElement
        
        Public Property MsgName() As MessageType
            Get
                Return Me.msgNameField
            End Get
            Set
                Me.msgNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each account becomes a sibling AccountInfo element with no wrapper; Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountInfo")>  _
        Public Property AccountInfo() As HVTAccountInfoType()
            Get
                Return Me.accountInfoField
            End Get
            Set
                Me.accountInfoField = value
            End Set
        End Property
        
        Public Property ExecutionDate() As HVTOrderInfoTypeExecutionDate
            Get
                Return Me.executionDateField
            End Get
            Set
                Me.executionDateField = value
            End Set
        End Property
        
        Public Property Amount() As HVTOrderInfoTypeAmount
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated Description elements, one per array entry; Nothing or an empty array produces
        ''' no Description element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Description")>  _
        Public Property Description() As HVTOrderInfoTypeDescription()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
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
    ''' Response payload listing order entries. NumOrderInfos and the OrderInfo array are
    ''' independent members, so this class does not keep the count equal to the array length.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTResponseOrderDataType
        
        Private numOrderInfosField As String
        
        Private orderInfoField() As HVTOrderInfoType
        
        Private anyField() As System.Xml.XmlElement
        
        ''' <summary>
        ''' Written as an element, not an attribute, with nonNegativeInteger as its schema type.
        ''' Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property NumOrderInfos() As String
            Get
                Return Me.numOrderInfosField
            End Get
            Set
                Me.numOrderInfosField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each HVTOrderInfoType becomes its own OrderInfo element, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OrderInfo")>  _
        Public Property OrderInfo() As HVTOrderInfoType()
            Get
                Return Me.orderInfoField
            End Get
            Set
                Me.orderInfoField = value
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
    ''' Four version strings with no DataType, so each maps to a plain xs:string element, emitted in
    ''' the order Protocol, Authentication, Encryption, Signature.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDVersionType
        
        Private protocolField As String
        
        Private authenticationField As String
        
        Private encryptionField As String
        
        Private signatureField As String
        
        Private anyField() As System.Xml.XmlElement
        
        ''' <summary>
        ''' Nothing omits the Protocol element; an empty string writes an empty element.
        ''' </summary>
        Public Property Protocol() As String
            Get
                Return Me.protocolField
            End Get
            Set
                Me.protocolField = value
            End Set
        End Property
        
        Public Property Authentication() As String
            Get
                Return Me.authenticationField
            End Get
            Set
                Me.authenticationField = value
            End Set
        End Property
        
        Public Property Encryption() As String
            Get
                Return Me.encryptionField
            End Get
            Set
                Me.encryptionField = value
            End Set
        End Property
        
        Public Property Signature() As String
            Get
                Return Me.signatureField
            End Get
            Set
                Me.signatureField = value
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
    ''' Server protocol parameters. Each nested object becomes a child element named after its
    ''' property, and a Nothing reference omits that element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDProtocolParamsType
        
        Private versionField As HPDVersionType
        
        Private recoveryField As HPDProtocolParamsTypeRecovery
        
        Private preValidationField As HPDProtocolParamsTypePreValidation
        
        Private clientDataDownloadField As HPDProtocolParamsTypeClientDataDownload
        
        Private downloadableOrderDataField As HPDProtocolParamsTypeDownloadableOrderData
        
        Private anyField() As System.Xml.XmlElement
        
        ''' <summary>
        ''' Delegates the Version element's content entirely to HPDVersionType.
        ''' </summary>
        Public Property Version() As HPDVersionType
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property Recovery() As HPDProtocolParamsTypeRecovery
            Get
                Return Me.recoveryField
            End Get
            Set
                Me.recoveryField = value
            End Set
        End Property
        
        Public Property PreValidation() As HPDProtocolParamsTypePreValidation
            Get
                Return Me.preValidationField
            End Get
            Set
                Me.preValidationField = value
            End Set
        End Property
        
        Public Property ClientDataDownload() As HPDProtocolParamsTypeClientDataDownload
            Get
                Return Me.clientDataDownloadField
            End Get
            Set
                Me.clientDataDownloadField = value
            End Set
        End Property
        
        Public Property DownloadableOrderData() As HPDProtocolParamsTypeDownloadableOrderData
            Get
                Return Me.downloadableOrderDataField
            End Get
            Set
                Me.downloadableOrderDataField = value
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
    ''' Server access parameters: a list of URLs followed by Institute and HostID elements, then any
    ''' unmatched extra elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlType([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDAccessParamsType
        
        Private uRLField() As HPDAccessParamsTypeURL
        
        Private instituteField As String
        
        Private hostIDField As String
        
        Private anyField() As System.Xml.XmlElement
        
        ''' <summary>
        ''' Each entry becomes a separate URL element carrying its own optional valid_from
        ''' attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("URL")>  _
        Public Property URL() As HPDAccessParamsTypeURL()
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property Institute() As String
            Get
                Return Me.instituteField
            End Get
            Set
                Me.instituteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' HostID is written as an element with token as its schema type; nothing here checks its
        ''' content.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property HostID() As String
            Get
                Return Me.hostIDField
            End Get
            Set
                Me.hostIDField = value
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
    ''' Unnamed type of each URL element: the address is the element text, with an optional validity
    ''' start as an attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")>  _
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HPDAccessParamsTypeURL
        
        ''' <summary>
        ''' Date cannot be Nothing, so whether valid_from appears is governed by
        ''' valid_fromFieldSpecified rather than by this value.
        ''' </summary>
        Private valid_fromField As Date
        
        Private valid_fromFieldSpecified As Boolean
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property valid_from() As Date
            Get
                Return Me.valid_fromField
            End Get
            Set
                Me.valid_fromField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. XmlSerializer writes valid_from only when the
        ''' flag is True, and sets the flag to True when reading finds the attribute. Assigning
        ''' valid_from without setting the flag therefore produces no attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property valid_fromSpecified() As Boolean
            Get
                Return Me.valid_fromFieldSpecified
            End Get
            Set
                Me.valid_fromFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' anyURI is only the declared schema type of the element text; the string is stored and
        ''' written as assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="anyURI")>  _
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
