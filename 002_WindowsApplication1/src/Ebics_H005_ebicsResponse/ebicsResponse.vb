' Maps the pieces of a response document in the urn:org:ebics:H005 namespace onto plain classes
' that System.Xml.Serialization.XmlSerializer fills when reading and walks when writing. Most
' classes keep private fields behind public read/write properties, and the serializer turns each
' property into an element or attribute of the same name, in declaration order. The attributes on
' each property choose element or attribute, the schema data type, repeated elements and choice
' elements. Classes with XmlRootAttribute can be the top element of a document; ebicsResponse is
' the widest of them, reaching the rest through header, AuthSignature and body. Any and AnyAttr
' arrays collect elements and attributes that no named property matches, so those parts survive a
' read-then-write round trip.
Imports System.Xml.Serialization


Namespace Ebics_H005_ebicsResponse
    ''' <summary>
    ''' Bemerkung:
    ''' Die Quelle für diesen Typcode wurde von einer XML-Schemadatei generiert, indem xsd.exe ausgeführt wurde (2.0.50727.1432).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class HVZOrderDetailsType

        ''' <summary>
        ''' The serializer sets these fields only through the public setters below. Any check added
        ''' to a setter therefore also runs during deserialization. DebuggerStepThroughAttribute on
        ''' the class makes the debugger skip over these accessors when stepping.
        ''' </summary>
        Private serviceField As RestrictedServiceType

        Private orderIDField As String

        Private dataDigestField As DataDigestType

        Private orderDataAvailableField As Boolean

        Private orderDataSizeField As String

        Private orderDetailsAvailableField As Boolean

        Private totalOrdersField As String

        Private totalAmountField As HVZOrderDetailsTypeTotalAmount

        Private currencyField As String

        Private firstOrderInfoField As HVZOrderDetailsTypeFirstOrderInfo

        Private signingInfoField As HVUSigningInfoType

        ''' <summary>
        ''' Holds every SignerInfo child in document order. It stays Nothing when the document has
        ''' none, so callers must test for Nothing before reading Length.
        ''' </summary>
        Private signerInfoField() As SignerInfoType

        Private originatorInfoField As HVUOriginatorInfoType

        Private additionalOrderInfoField As String

        ''' <summary>
        ''' Filled by the serializer with child elements that match none of the named properties. On
        ''' writing, its elements are emitted after the named ones.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType token records the schema type as xs:token. The string is stored as received,
        ''' and this class does no trimming or length check of its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        Public Property DataDigest() As DataDigestType
            Get
                Return Me.dataDigestField
            End Get
            Set(ByVal value As DataDigestType)
                Me.dataDigestField = value
            End Set
        End Property

        ''' <summary>
        ''' Boolean is a value type and has no matching Specified member, so this element is always
        ''' written. A document that lacks the element reads back as False.
        ''' </summary>
        Public Property OrderDataAvailable() As Boolean
            Get
                Return Me.orderDataAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.orderDataAvailableField = value
            End Set
        End Property

        ''' <summary>
        ''' Held as a String, not a number, so the value passes through unparsed. A caller doing
        ''' arithmetic must parse it and handle empty text and overflow. For example, 3000000000 is
        ''' too large for Integer but fits in Long.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
        Public Property OrderDataSize() As String
            Get
                Return Me.orderDataSizeField
            End Get
            Set(ByVal value As String)
                Me.orderDataSizeField = value
            End Set
        End Property

        ''' <summary>
        ''' Like OrderDataAvailable, this element is always written, and it reads as False when the
        ''' element is absent.
        ''' </summary>
        Public Property OrderDetailsAvailable() As Boolean
            Get
                Return Me.orderDetailsAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.orderDetailsAvailableField = value
            End Set
        End Property

        ''' <summary>
        ''' nonNegativeInteger allows 0, unlike the positiveInteger used for OrderDataSize. A count
        ''' of "0" is therefore a legal value here. It is still a String, so parsing and range
        ''' checks fall to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Property TotalOrders() As String
            Get
                Return Me.totalOrdersField
            End Get
            Set(ByVal value As String)
                Me.totalOrdersField = value
            End Set
        End Property

        ''' <summary>
        ''' A reference type, so Nothing leaves the TotalAmount element out on writing, and a
        ''' missing element leaves this property Nothing on reading.
        ''' </summary>
        Public Property TotalAmount() As HVZOrderDetailsTypeTotalAmount
            Get
                Return Me.totalAmountField
            End Get
            Set(ByVal value As HVZOrderDetailsTypeTotalAmount)
                Me.totalAmountField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as free text in token form. No list of allowed codes is checked in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(ByVal value As String)
                Me.currencyField = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing when the document carries no FirstOrderInfo element. Code that drills into
        ''' AccountInfo must check each level for Nothing.
        ''' </summary>
        Public Property FirstOrderInfo() As HVZOrderDetailsTypeFirstOrderInfo
            Get
                Return Me.firstOrderInfoField
            End Get
            Set(ByVal value As HVZOrderDetailsTypeFirstOrderInfo)
                Me.firstOrderInfoField = value
            End Set
        End Property

        Public Property SigningInfo() As HVUSigningInfoType
            Get
                Return Me.signingInfoField
            End Get
            Set(ByVal value As HVUSigningInfoType)
                Me.signingInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Naming the element on an array property flattens it. Each entry becomes its own
        ''' SignerInfo element directly under the parent, with no wrapper element. On reading, three
        ''' consecutive SignerInfo elements give a three-item array. Nothing or an empty array
        ''' writes no SignerInfo element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SignerInfo")> _
        Public Property SignerInfo() As SignerInfoType()
            Get
                Return Me.signerInfoField
            End Get
            Set(ByVal value As SignerInfoType())
                Me.signerInfoField = value
            End Set
        End Property

        Public Property OriginatorInfo() As HVUOriginatorInfoType
            Get
                Return Me.originatorInfoField
            End Get
            Set(ByVal value As HVUOriginatorInfoType)
                Me.originatorInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' normalizedString is the schema type for text without tabs or line breaks. This property
        ''' does not enforce that; it just stores the string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property AdditionalOrderInfo() As String
            Get
                Return Me.additionalOrderInfoField
            End Get
            Set(ByVal value As String)
                Me.additionalOrderInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Unknown child elements land here instead of being dropped, so writing the object back
        ''' reproduces them after the named elements.
        ''' </summary>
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

    ''' <summary>
    ''' AnonymousType means this class has no named schema type of its own. It describes the inline
    ''' content of the FirstOrderInfo element inside HVZOrderDetailsType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class HVZOrderDetailsTypeFirstOrderInfo

        ''' <summary>
        ''' normalizedString text. No check is made on read or write.
        ''' </summary>
        Private orderPartyInfoField As String

        Private accountInfoField As HVZOrderDetailsTypeFirstOrderInfoAccountInfo

        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property OrderPartyInfo() As String
            Get
                Return Me.orderPartyInfoField
            End Get
            Set(ByVal value As String)
                Me.orderPartyInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Points at a holder of two independent choice lists. It is Nothing when the document has
        ''' no AccountInfo element.
        ''' </summary>
        Public Property AccountInfo() As HVZOrderDetailsTypeFirstOrderInfoAccountInfo
            Get
                Return Me.accountInfoField
            End Get
            Set(ByVal value As HVZOrderDetailsTypeFirstOrderInfoAccountInfo)
                Me.accountInfoField = value
            End Set
        End Property
    End Class


    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfo

        ''' <summary>
        ''' Entries in this array may only be of the two types named on the Items property. Any
        ''' other type makes serialization fail with an InvalidOperationException.
        ''' </summary>
        Private itemsField() As Object

        ''' <summary>
        ''' Kept separate from itemsField because the bank-code choice is a second, independent
        ''' group. The serializer writes all Items entries before any Items1 entries.
        ''' </summary>
        Private items1Field() As Object

        ''' <summary>
        ''' Each entry's runtime type picks the element name written. An
        ''' HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber becomes AccountNumber, and an
        ''' HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber becomes
        ''' NationalAccountNumber. On reading, the element name decides which of the two classes is
        ''' created, so callers must test each item's type before casting.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber)), _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber))> _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value As Object())
                Me.itemsField = value
            End Set
        End Property

        ''' <summary>
        ''' Works the same way as Items. An HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode is
        ''' written as BankCode, and an HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalBankCode
        ''' as NationalBankCode. The element name on input selects the class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode)), _
         System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalBankCode))> _
        Public Property Items1() As Object()
            Get
                Return Me.items1Field
            End Get
            Set(ByVal value As Object())
                Me.items1Field = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Maps one element whose text is the value and whose optional international attribute flags
    ''' its form.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber

        Private internationalField As Boolean

        Private valueField As String

        ''' <summary>
        ''' Setting False here matches DefaultValueAttribute(False) on the property. The serializer
        ''' omits the international attribute whenever the value equals that default, so only True
        ''' is ever written. An absent attribute reads back as False.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.internationalField = False
        End Sub

        ''' <summary>
        ''' The lowercase property name is also the attribute name in XML. Renaming the property
        ''' would change the attribute the serializer reads and writes.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(False)> _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlTextAttribute puts this value in the element's own text rather than in a child
        ''' element. For example, &lt;AccountNumber international="true"&gt;X&lt;/AccountNumber&gt;
        ''' maps to international True and Value "X".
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
    ''' Has the same text-plus-international layout as the account-number class, with an extra
    ''' Prefix attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode

        Private internationalField As Boolean

        Private prefixField As String

        Private valueField As String

        ''' <summary>
        ''' Keeps international in line with its DefaultValueAttribute(False), so False is left out
        ''' on write and assumed on read.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.internationalField = False
        End Sub

        <System.Xml.Serialization.XmlAttributeAttribute(), System.ComponentModel.DefaultValueAttribute(False)> _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = value
            End Set
        End Property

        ''' <summary>
        ''' Prefix has no DefaultValueAttribute. It is written whenever it is not Nothing and left
        ''' out when it is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property Prefix() As String
            Get
                Return Me.prefixField
            End Get
            Set(ByVal value As String)
                Me.prefixField = value
            End Set
        End Property

        ''' <summary>
        ''' The element's text content, stored as a token string without any check.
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
    ''' XmlRootAttribute lets this class be the top element of its own document, named
    ''' BankSignatureData rather than the class name. IsNullable False keeps the serializer from
    ''' writing xsi:nil for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("BankSignatureData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class BankSignatureDataSigBookType

        ''' <summary>
        ''' Nothing when the document has no OrderSignature child. It is written only when set.
        ''' </summary>
        Private orderSignatureField As BankSignatureDataSigBookTypeOrderSignature

        Private anyField() As System.Xml.XmlElement

        Public Property OrderSignature() As BankSignatureDataSigBookTypeOrderSignature
            Get
                Return Me.orderSignatureField
            End Get
            Set(ByVal value As BankSignatureDataSigBookTypeOrderSignature)
                Me.orderSignatureField = value
            End Set
        End Property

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

    ''' <summary>
    ''' HVDOrderParamsType, HVEOrderParamsType and HVSOrderParamsType have the same four members but
    ''' remain separate classes, each with its own root element name. A serializer built for one of
    ''' them rejects a document whose root element has another name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HVDOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HVDOrderParamsType

        ''' <summary>
        ''' A token string. Nothing leaves the PartnerID element out on writing.
        ''' </summary>
        Private partnerIDField As String

        Private serviceField As RestrictedServiceType

        Private orderIDField As String

        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        ''' <summary>
        ''' A token string, stored unchanged and compared by callers as plain text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Holds extra child elements beyond PartnerID, Service and OrderID, so they are kept on a
        ''' round trip.
        ''' </summary>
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

    ''' <summary>
    ''' Same members as HVDOrderParamsType; only the root element name HVEOrderParams differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HVEOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HVEOrderParamsType

        Private partnerIDField As String

        Private serviceField As RestrictedServiceType

        Private orderIDField As String

        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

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

    ''' <summary>
    ''' Same members again, rooted at HVSOrderParams.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HVSOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HVSOrderParamsType

        Private partnerIDField As String

        Private serviceField As RestrictedServiceType

        Private orderIDField As String

        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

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

    ''' <summary>
    ''' Extends the shared PartnerID/Service/OrderID layout with OrderFlags and a repeated Parameter
    ''' list. It is rooted at HVTOrderParams.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HVTOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HVTOrderParamsType

        Private partnerIDField As String

        Private serviceField As RestrictedServiceType

        Private orderIDField As String

        Private orderFlagsField As HVTOrderParamsTypeOrderFlags

        Private parameterField() As Parameter

        Private anyField() As System.Xml.XmlElement

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = value
            End Set
        End Property

        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Typed as HVTOrderParamsTypeOrderFlags. It is Nothing unless the document has an
        ''' OrderFlags element.
        ''' </summary>
        Public Property OrderFlags() As HVTOrderParamsTypeOrderFlags
            Get
                Return Me.orderFlagsField
            End Get
            Set(ByVal value As HVTOrderParamsTypeOrderFlags)
                Me.orderFlagsField = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened like SignerInfo: each entry is one Parameter element with no wrapper. Zero
        ''' entries, or Nothing, write none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Parameter")> _
        Public Property Parameter() As Parameter()
            Get
                Return Me.parameterField
            End Get
            Set(ByVal value As Parameter())
                Me.parameterField = value
            End Set
        End Property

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

    ''' <summary>
    ''' Carries only XML attributes, no child elements, plus an AnyAttr catch-all for attributes it
    ''' does not name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class HVTOrderFlagsType

        Private completeOrderDataField As Boolean

        Private fetchLimitField As String

        Private fetchOffsetField As String

        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' There is no DefaultValueAttribute and no Specified member. The attribute is always
        ''' written, as false if the property was never set.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property completeOrderData() As Boolean
            Get
                Return Me.completeOrderDataField
            End Get
            Set(ByVal value As Boolean)
                Me.completeOrderDataField = value
            End Set
        End Property

        ''' <summary>
        ''' Held as a String so that Nothing can leave the attribute out entirely. A Nothing value
        ''' and "0" are therefore different on the wire. nonNegativeInteger allows "0".
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property fetchLimit() As String
            Get
                Return Me.fetchLimitField
            End Get
            Set(ByVal value As String)
                Me.fetchLimitField = value
            End Set
        End Property

        ''' <summary>
        ''' Same handling as fetchLimit: omitted when Nothing, written verbatim otherwise, with no
        ''' numeric check here.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property fetchOffset() As String
            Get
                Return Me.fetchOffsetField
            End Get
            Set(ByVal value As String)
                Me.fetchOffsetField = value
            End Set
        End Property

        ''' <summary>
        ''' Gathers attributes other than completeOrderData, fetchLimit and fetchOffset, so unknown
        ''' attributes are preserved.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' HVUOrderParamsType and HVZOrderParamsType share the same ServiceFilter-plus-Any layout. They
    ''' differ only in their root element names, HVUOrderParams and HVZOrderParams.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HVUOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HVUOrderParamsType

        Private serviceFilterField() As ServiceType

        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' Zero or more ServiceFilter elements appear directly under the root. An empty or Nothing
        ''' array writes no ServiceFilter element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ServiceFilter")> _
        Public Property ServiceFilter() As ServiceType()
            Get
                Return Me.serviceFilterField
            End Get
            Set(ByVal value As ServiceType())
                Me.serviceFilterField = value
            End Set
        End Property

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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("HVZOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class HVZOrderParamsType

        Private serviceFilterField() As ServiceType

        Private anyField() As System.Xml.XmlElement

        ''' <summary>
        ''' Same flattened ServiceFilter list as in HVUOrderParamsType. Nothing means no filter
        ''' elements were present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ServiceFilter")> _
        Public Property ServiceFilter() As ServiceType()
            Get
                Return Me.serviceFilterField
            End Get
            Set(ByVal value As ServiceType())
                Me.serviceFilterField = value
            End Set
        End Property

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

    ''' <summary>
    ''' Rooted at StandardOrderParams. Its only content is an optional DateRange, which is Nothing
    ''' when absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("StandardOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class StandardOrderParamsType

        Private dateRangeField As StandardOrderParamsTypeDateRange

        Public Property DateRange() As StandardOrderParamsTypeDateRange
            Get
                Return Me.dateRangeField
            End Get
            Set(ByVal value As StandardOrderParamsTypeDateRange)
                Me.dateRangeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The inline type of StandardOrderParams' DateRange. It has the same shape as DateRangeType
    ''' but is a distinct class, so an instance of one cannot be assigned where the other is
    ''' expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class StandardOrderParamsTypeDateRange

        Private startField As Date

        Private endField As Date

        ''' <summary>
        ''' DataType date writes only the calendar day in yyyy-MM-dd form and drops the time of day.
        ''' A Start set to the afternoon of a day reads back as midnight of that day. Date is a
        ''' value type, so a missing element leaves the default Date value. Nothing here checks that
        ''' Start is not after End.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set(ByVal value As Date)
                Me.startField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets only escape the Visual Basic keyword End. The XML element is still named
        ''' End.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set(ByVal value As Date)
                Me.endField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds no members to BTFParamsTyp. It exists so the shared members can be read and written
    ''' under the BTDOrderParams root element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("BTDOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class BTDParamsType
        Inherits BTFParamsTyp

    End Class

    ''' <summary>
    ''' MustInherit, so only BTUParamsType or BTDParamsType can be created. The XmlInclude
    ''' attributes make the serializer aware of both subclasses. A member typed as BTFParamsTyp can
    ''' therefore hold either one, written with xsi:type to record the subclass and restored from it
    ''' on reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BTUParamsType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BTDParamsType))> _
    Public MustInherit Class BTFParamsTyp

        Private serviceField As RestrictedServiceType

        Private signatureFlagField As SignatureFlagType

        Private dateRangeField As DateRangeType

        ''' <summary>
        ''' Flattened into repeated Parameter elements. Nothing writes none.
        ''' </summary>
        Private parameterField() As Parameter

        Private fileNameField As String

        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = value
            End Set
        End Property

        Public Property SignatureFlag() As SignatureFlagType
            Get
                Return Me.signatureFlagField
            End Get
            Set(ByVal value As SignatureFlagType)
                Me.signatureFlagField = value
            End Set
        End Property

        Public Property DateRange() As DateRangeType
            Get
                Return Me.dateRangeField
            End Get
            Set(ByVal value As DateRangeType)
                Me.dateRangeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("Parameter")> _
        Public Property Parameter() As Parameter()
            Get
                Return Me.parameterField
            End Get
            Set(ByVal value As Parameter())
                Me.parameterField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlAttributeAttribute makes fileName an attribute on the parameters element rather than
        ''' a child element. It is omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property fileName() As String
            Get
                Return Me.fileNameField
            End Get
            Set(ByVal value As String)
                Me.fileNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A named schema type used by BTFParamsTyp.DateRange. Its Start and End follow the same
    ''' date-only rules as in StandardOrderParamsTypeDateRange.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class DateRangeType

        Private startField As Date

        Private endField As Date

        ''' <summary>
        ''' Written as date only, so any time part is lost on a round trip.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set(ByVal value As Date)
                Me.startField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set(ByVal value As Date)
                Me.endField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Like BTDParamsType, it adds nothing to the base and only supplies the BTUOrderParams root
    ''' name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute("BTUOrderParams", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class BTUParamsType
        Inherits BTFParamsTyp

    End Class

    ''' <summary>
    ''' XmlRootAttribute gives no element name, so the root element takes the class name
    ''' ebicsResponse in the urn:org:ebics:H005 namespace. A serializer built with
    ''' GetType(ebicsResponse) reads a whole response, and the other classes here are reached
    ''' through its properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:org:ebics:H005", IsNullable:=False)> _
    Public Class ebicsResponse

        Private headerField As ebicsResponseHeader

        Private authSignatureField As SignatureType

        Private bodyField As ebicsResponseBody

        Private versionField As String

        Private revisionField As String

        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' Property names become element names with their case kept. This lowercase header maps to
        ''' a header element, and renaming it would break matching on read.
        ''' </summary>
        Public Property header() As ebicsResponseHeader
            Get
                Return Me.headerField
            End Get
            Set(ByVal value As ebicsResponseHeader)
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' Typed as SignatureType. It is Nothing when the document has no AuthSignature element.
        ''' </summary>
        Public Property AuthSignature() As SignatureType
            Get
                Return Me.authSignatureField
            End Get
            Set(ByVal value As SignatureType)
                Me.authSignatureField = value
            End Set
        End Property

        ''' <summary>
        ''' Lowercase like header, so the element must be named body exactly.
        ''' </summary>
        Public Property body() As ebicsResponseBody
            Get
                Return Me.bodyField
            End Get
            Set(ByVal value As ebicsResponseBody)
                Me.bodyField = value
            End Set
        End Property

        ''' <summary>
        ''' Version is an attribute on the root element, stored as a token string without
        ''' interpretation.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As String)
                Me.versionField = value
            End Set
        End Property

        ''' <summary>
        ''' Revision is a positiveInteger held as a String. "0" or a non-numeric value is not
        ''' rejected by this class, so callers must parse and check it themselves.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")> _
        Public Property Revision() As String
            Get
                Return Me.revisionField
            End Get
            Set(ByVal value As String)
                Me.revisionField = value
            End Set
        End Property

        ''' <summary>
        ''' Collects root attributes other than Version and Revision, so they are written back
        ''' unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The inline type of the header element. It splits into static and mutable parts and carries
    ''' an authenticate attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")> _
    Public Class ebicsResponseHeader

        Private staticField As ResponseStaticHeaderType

        Private mutableField As ResponseMutableHeaderType

        Private authenticateField As Boolean

        ''' <summary>
        ''' A fresh header starts with authenticate True. The property has no DefaultValueAttribute,
        ''' so authenticate="true" is always written unless a caller clears it. On reading, an
        ''' absent attribute leaves True from this constructor, not False.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.authenticateField = True
        End Sub

        ''' <summary>
        ''' Brackets escape the Visual Basic keyword Static. The element name remains static.
        ''' </summary>
        Public Property [static]() As ResponseStaticHeaderType
            Get
                Return Me.staticField
            End Get
            Set(ByVal value As ResponseStaticHeaderType)
                Me.staticField = value
            End Set
        End Property

        ''' <summary>
        ''' The mutable part of the header. Nothing omits the mutable element on writing.
        ''' </summary>
        Public Property mutable() As ResponseMutableHeaderType
            Get
                Return Me.mutableField
            End Get
            Set(ByVal value As ResponseMutableHeaderType)
                Me.mutableField = value
            End Set
        End Property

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

    ''' <summary>
    ''' Holds the static header values: a binary transaction identifier and a segment count.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")> _
    Public Class ResponseStaticHeaderType

        Private transactionIDField() As Byte

        Private numSegmentsField As String

        ''' <summary>
        ''' hexBinary writes each byte as two hexadecimal digits, so a 16-byte array becomes a
        ''' 32-character string, and reading converts it back. Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="hexBinary")> _
        Public Property TransactionID() As Byte()
            Get
                Return Me.transactionIDField
            End Get
            Set(ByVal value As Byte())
                Me.transactionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' positiveInteger kept as a String. Callers that compare segment numbers against it must
        ''' parse it first and handle a missing value, since Nothing leaves the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
        Public Property NumSegments() As String
            Get
                Return Me.numSegmentsField
            End Get
            Set(ByVal value As String)
                Me.numSegmentsField = value
            End Set
        End Property
    End Class

End Namespace
