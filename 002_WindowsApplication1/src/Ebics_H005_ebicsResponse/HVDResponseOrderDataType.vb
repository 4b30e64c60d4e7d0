' Holds the classes that XmlSerializer maps to and from order-data XML in the urn:org:ebics:H005
' namespace. Root types such as HVDResponseOrderDataType, HVTResponseOrderData and
' HVUResponseOrderDataType reach their nested classes through property types, so a serializer
' built for a root type also handles signer, order, account and amount classes. Apart from a few
' constructor defaults, each class only keeps values in private fields behind public properties.
' Attributes on those properties decide whether a value is a child element, an attribute or text
' content, and which XML Schema data type it uses. Any and AnyAttr arrays hold content that
' matches no declared member, so it survives a read and write round trip; no code here checks
' values, and counts and sizes stay plain strings.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace Ebics_H005_ebicsResponse

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVDResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=false)>  _
    Public Class HVDResponseOrderDataType

        ''' <summary>
        ''' With no XmlElement attribute, DataDigest is written as a DataDigest child element in the
        ''' H005 namespace, and a null value leaves the element out. There are no Order settings, so
        ''' the serializer writes elements in the order it reflects the properties, which in
        ''' practice follows declaration order; moving properties around can change the element
        ''' sequence in the output.
        ''' </summary>
        Private dataDigestField As DataDigestType

        ''' <summary>
        ''' DataType base64Binary makes the serializer write these bytes as base64 text and decode
        ''' them again on reading. The setter keeps the caller's array reference, so changes made to
        ''' that array after assignment appear in the next serialization.
        ''' </summary>
        Private displayFileField() As Byte

        ''' <summary>
        ''' A Boolean element without a matching Specified member is always written, so an instance
        ''' that never set this still produces OrderDataAvailable with the text false.
        ''' </summary>
        Private orderDataAvailableField As Boolean

        ''' <summary>
        ''' positiveInteger is mapped to String, so the size stays text and nothing in this class
        ''' checks it. The caller must supply digits above zero, for example "1024"; "0" or "-5"
        ''' would be stored and written unchanged.
        ''' </summary>
        Private orderDataSizeField As String

        ''' <summary>
        ''' Written every time like OrderDataAvailable; false is the value after construction.
        ''' </summary>
        Private orderDetailsAvailableField As Boolean

        ''' <summary>
        ''' Same base64 handling as DisplayFile; a null array leaves the BankSignature element out
        ''' of the output.
        ''' </summary>
        Private bankSignatureField() As Byte

        ''' <summary>
        ''' XmlElement("SignerInfo") on an array writes each entry as its own SignerInfo element
        ''' directly under the root, with no wrapper element. Reading three SignerInfo elements
        ''' yields a three-entry array; a null or empty array writes none.
        ''' </summary>
        Private signerInfoField() As SignerInfoType

        ''' <summary>
        ''' XmlAnyElement gathers every child element that matches no declared member while reading
        ''' and writes those elements back after the known ones, so extra content survives a round
        ''' trip.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property DataDigest() As DataDigestType
            Get
                Return Me.dataDigestField
            End Get
            Set(ByVal value As DataDigestType)
                ' Visual Basic names are not case-sensitive, so Value here is the setter's value
                ' parameter; the same holds in every setter in this file.
                Me.dataDigestField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>
        Public Property DisplayFile() As Byte()
            Get
                Return Me.displayFileField
            End Get
            Set(ByVal value As Byte())
                Me.displayFileField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OrderDataAvailable() As Boolean
            Get
                Return Me.orderDataAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.orderDataAvailableField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>
        Public Property OrderDataSize() As String
            Get
                Return Me.orderDataSizeField
            End Get
            Set(ByVal value As String)
                Me.orderDataSizeField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OrderDetailsAvailable() As Boolean
            Get
                Return Me.orderDetailsAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.orderDetailsAvailableField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>
        Public Property BankSignature() As Byte()
            Get
                Return Me.bankSignatureField
            End Get
            Set(ByVal value As Byte())
                Me.bankSignatureField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SignerInfo")>
        Public Property SignerInfo() As SignerInfoType()
            Get
                Return Me.signerInfoField
            End Get
            Set(ByVal value As SignerInfoType())
                Me.signerInfoField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class SignerInfoType

        ''' <summary>
        ''' DataType token only marks the schema type; the string is stored exactly as given, so any
        ''' whitespace trimming has to happen before it is set.
        ''' </summary>
        Private partnerIDField As String

        Private userIDField As String

        Private nameField As String

        ''' <summary>
        ''' Written as an xs:dateTime element. A Date cannot be null and there is no Specified
        ''' member, so an unset timestamp is still written as Date.MinValue. The Kind of the stored
        ''' value decides whether the text carries a zone offset.
        ''' </summary>
        Private timestampField As Date

        ''' <summary>
        ''' A null Permission omits the element; when present, its content comes from the attributes
        ''' declared on SignerInfoTypePermission below.
        ''' </summary>
        Private permissionField As SignerInfoTypePermission

        ''' <summary>
        ''' Keeps unknown children of each SignerInfo element so they are written back unchanged.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(ByVal value As String)
                Me.userIDField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property Timestamp() As Date
            Get
                Return Me.timestampField
            End Get
            Set(ByVal value As Date)
                Me.timestampField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property Permission() As SignerInfoTypePermission
            Get
                Return Me.permissionField
            End Get
            Set(ByVal value As SignerInfoTypePermission)
                Me.permissionField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class SignerInfoTypePermission

        ''' <summary>
        ''' XmlAttribute puts AuthorisationLevel on the Permission element itself, named after the
        ''' property, rather than as a child element.
        ''' </summary>
        Private authorisationLevelField As AuthorisationLevelType

        ''' <summary>
        ''' XmlAnyAttribute collects any attributes on Permission that no property claims, and
        ''' writes them out again on serialization.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property AuthorisationLevel() As AuthorisationLevelType
            Get
                Return Me.authorisationLevelField
            End Get
            Set(ByVal value As AuthorisationLevelType)
                Me.authorisationLevelField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVSRequestOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
Public Class HVSRequestOrderDataType

        ''' <summary>
        ''' Serialized as the CancelledDataDigest child element of HVSRequestOrderData; null leaves
        ''' it out, which yields a root with no digest element.
        ''' </summary>
        Private cancelledDataDigestField As DataDigestType

        ''' <summary>
        ''' Extra children of HVSRequestOrderData are kept here in document order.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

    '''<remarks/>
    Public Property CancelledDataDigest() As DataDigestType
        Get
            Return Me.cancelledDataDigestField
        End Get
        Set(ByVal value As DataDigestType)
            Me.cancelledDataDigestField = Value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set(ByVal value As System.Xml.XmlElement())
            Me.anyField = Value
        End Set
    End Property
End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
Public Class HVTResponseOrderData
    Inherits HVTResponseOrderDataType

End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTResponseOrderDataType

        ''' <summary>
        ''' HVTResponseOrderDataType carries no XmlRoot; documents whose root is
        ''' HVTResponseOrderData go through the empty HVTResponseOrderData subclass, which gets
        ''' these members by inheritance and takes its root element name from the class name.
        ''' NumOrderInfos is a nonNegativeInteger kept as text, and nothing here ties it to the
        ''' OrderInfo array length, so a caller writing two OrderInfo entries also sets "2".
        ''' </summary>
        Private numOrderInfosField As String

        ''' <summary>
        ''' Each entry becomes a separate OrderInfo element; a null array writes no OrderInfo
        ''' elements at all.
        ''' </summary>
        Private orderInfoField() As HVTOrderInfoType

        ''' <summary>
        ''' Unknown children of the root are kept here and written back after OrderInfo.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property NumOrderInfos() As String
            Get
                Return Me.numOrderInfosField
            End Get
            Set(ByVal value As String)
                Me.numOrderInfosField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("OrderInfo")>
        Public Property OrderInfo() As HVTOrderInfoType()
            Get
                Return Me.orderInfoField
            End Get
            Set(ByVal value As HVTOrderInfoType())
                Me.orderInfoField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTOrderInfoType

        ''' <summary>
        ''' MsgName is written as a child element; a null value omits it.
        ''' </summary>
        Private msgNameField As MessageType

        ''' <summary>
        ''' Each HVTAccountInfoType entry becomes an AccountInfo sibling element with no wrapper;
        ''' the account members it carries come from AttributedAccountType, which registers
        ''' HVTAccountInfoType with XmlInclude.
        ''' </summary>
        Private accountInfoField() As HVTAccountInfoType

        ''' <summary>
        ''' The execution date lives in a separate object whose text is the date, so a null
        ''' ExecutionDate leaves the whole element out instead of writing a default date.
        ''' </summary>
        Private executionDateField As HVTOrderInfoTypeExecutionDate

        ''' <summary>
        ''' Amount is an object so its currency and credit flag can travel as attributes next to the
        ''' numeric text; null omits the element.
        ''' </summary>
        Private amountField As HVTOrderInfoTypeAmount

        ''' <summary>
        ''' Repeated Description elements, one per entry, kept in array order.
        ''' </summary>
        Private descriptionField() As HVTOrderInfoTypeDescription

        ''' <summary>
        ''' Captures child elements of OrderInfo that no declared property matches.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property MsgName() As MessageType
            Get
                Return Me.msgNameField
            End Get
            Set(ByVal value As MessageType)
                Me.msgNameField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AccountInfo")>
        Public Property AccountInfo() As HVTAccountInfoType()
            Get
                Return Me.accountInfoField
            End Get
            Set(ByVal value As HVTAccountInfoType())
                Me.accountInfoField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ExecutionDate() As HVTOrderInfoTypeExecutionDate
            Get
                Return Me.executionDateField
            End Get
            Set(ByVal value As HVTOrderInfoTypeExecutionDate)
                Me.executionDateField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property Amount() As HVTOrderInfoTypeAmount
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As HVTOrderInfoTypeAmount)
                Me.amountField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Description")>
        Public Property Description() As HVTOrderInfoTypeDescription()
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As HVTOrderInfoTypeDescription())
                Me.descriptionField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HVTAccountInfoType))>  _
    Public Class AttributedAccountType

        ''' <summary>
        ''' Each entry is written as an AccountNumber or a NationalAccountNumber element, chosen
        ''' from its runtime type; on reading, the element name picks the class. Entries can mix, so
        ''' a two-entry array holding one of each writes two sibling elements in that order. An
        ''' entry of any other type makes serialization fail with InvalidOperationException.
        ''' </summary>
        Private itemsField() As Object

        ''' <summary>
        ''' Works like Items but for bank codes: AttributedAccountTypeBankCode entries become
        ''' BankCode elements and AttributedAccountTypeNationalBankCode entries become
        ''' NationalBankCode elements.
        ''' </summary>
        Private items1Field() As Object

        ''' <summary>
        ''' Written as the AccountHolder child element; null omits it.
        ''' </summary>
        Private accountHolderField As AttributedAccountTypeAccountHolder

        ''' <summary>
        ''' Starts as "EUR" from the constructor and is written as a Currency attribute.
        ''' </summary>
        Private currencyField As String

        ''' <summary>
        ''' Written as an attribute. The XmlInclude on this class registers HVTAccountInfoType with
        ''' the serializer, so instances of that type are accepted where this type is expected.
        ''' </summary>
        Private descriptionField As String

        ''' <summary>
        ''' The constructor must set the same value that DefaultValue names for Currency. The
        ''' serializer skips the attribute when the value equals the default, and on reading a
        ''' missing attribute leaves whatever the constructor stored.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' Example: reading an account element with no Currency attribute leaves "EUR"; setting
            ' "CHF" writes Currency="CHF"; setting "EUR" again writes no attribute at all.
            Me.currencyField = "EUR"
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AttributedAccountTypeAccountNumber)),  _
         System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AttributedAccountTypeNationalAccountNumber))>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value As Object())
                Me.itemsField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AttributedAccountTypeBankCode)),  _
         System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AttributedAccountTypeNationalBankCode))>  _
        Public Property Items1() As Object()
            Get
                Return Me.items1Field
            End Get
            Set(ByVal value As Object())
                Me.items1Field = Value
            End Set
        End Property

        '''<remarks/>
        Public Property AccountHolder() As AttributedAccountTypeAccountHolder
            Get
                Return Me.accountHolderField
            End Get
            Set(ByVal value As AttributedAccountTypeAccountHolder)
                Me.accountHolderField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"),  _
         System.ComponentModel.DefaultValueAttribute("EUR")>  _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(ByVal value As String)
                Me.currencyField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeAccountNumber

        ''' <summary>
        ''' Role is an attribute of the AccountNumber element; its allowed values come from
        ''' AccountNumberRoleType.
        ''' </summary>
        Private roleField As AccountNumberRoleType

        Private descriptionField As String

        ''' <summary>
        ''' Paired with DefaultValue(false), so the international attribute is written only when
        ''' true.
        ''' </summary>
        Private internationalField As Boolean

        ''' <summary>
        ''' XmlText makes the account number the element's text content, so it sits between the tags
        ''' rather than in an attribute.
        ''' </summary>
        Private valueField As String

        ''' <summary>
        ''' Setting false here matches DefaultValue(false). True writes international="true", while
        ''' false writes nothing, and a missing attribute reads back as false.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.internationalField = false
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Role() As AccountNumberRoleType
            Get
                Return Me.roleField
            End Get
            Set(ByVal value As AccountNumberRoleType)
                Me.roleField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                ' Inside this setter the value parameter hides the Value property, so the line
                ' stores the incoming text rather than calling the property again.
                Me.valueField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeNationalAccountNumber

        ''' <summary>
        ''' Same Role attribute as on AccountNumber, but this type has no international flag.
        ''' </summary>
        Private roleField As AccountNumberRoleType

        Private descriptionField As String

        ''' <summary>
        ''' Written as a lowercase format attribute, following the property name as it stands.
        ''' </summary>
        Private formatField As String

        ''' <summary>
        ''' Text content typed normalizedString, unlike the token text of AccountNumber; the string
        ''' is stored unchanged.
        ''' </summary>
        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Role() As AccountNumberRoleType
            Get
                Return Me.roleField
            End Get
            Set(ByVal value As AccountNumberRoleType)
                Me.roleField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property format() As String
            Get
                Return Me.formatField
            End Get
            Set(ByVal value As String)
                Me.formatField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeBankCode

        ''' <summary>
        ''' Role uses BankCodeRoleType here, not the account-number role type.
        ''' </summary>
        Private roleField As BankCodeRoleType

        Private descriptionField As String

        Private internationalField As Boolean

        ''' <summary>
        ''' Prefix is an optional attribute; null omits it.
        ''' </summary>
        Private prefixField As String

        Private valueField As String

        ''' <summary>
        ''' Sets international to false to match its DefaultValue, so the attribute appears in
        ''' output only when set to true, as with AccountNumber.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.internationalField = false
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Role() As BankCodeRoleType
            Get
                Return Me.roleField
            End Get
            Set(ByVal value As BankCodeRoleType)
                Me.roleField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(), _
         System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property international() As Boolean
            Get
                Return Me.internationalField
            End Get
            Set(ByVal value As Boolean)
                Me.internationalField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Prefix() As String
            Get
                Return Me.prefixField
            End Get
            Set(ByVal value As String)
                Me.prefixField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                ' The value parameter hides the Value property here, so the bank code text is
                ' stored directly.
                Me.valueField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class AttributedAccountTypeNationalBankCode

        ''' <summary>
        ''' Like BankCode but without international or Prefix, and with a format attribute instead.
        ''' </summary>
        Private roleField As BankCodeRoleType

        Private descriptionField As String

        ''' <summary>
        ''' A null format omits the attribute.
        ''' </summary>
        Private formatField As String

        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Role() As BankCodeRoleType
            Get
                Return Me.roleField
            End Get
            Set(ByVal value As BankCodeRoleType)
                Me.roleField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property format() As String
            Get
                Return Me.formatField
            End Get
            Set(ByVal value As String)
                Me.formatField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTOrderInfoTypeExecutionDate

        ''' <summary>
        ''' DataType date writes only the calendar date as text, so any time-of-day in the stored
        ''' Date is dropped and reads back as midnight. With no Specified member, an unset value is
        ''' written as the date part of Date.MinValue.
        ''' </summary>
        Private valueField As Date

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="date")>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Date)
                Me.valueField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:org:ebics:H005")>  _
    Public Class HVTOrderInfoTypeAmount

        ''' <summary>
        ''' Written as an isCredit attribute, but only when isCreditSpecified is true.
        ''' </summary>
        Private isCreditField As Boolean

        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. The serializer uses the isCreditSpecified name
        ''' to decide whether to write isCredit and sets it to true when it reads that attribute.
        ''' Example: isCredit True with isCreditSpecified False writes no attribute; with both True
        ''' it writes isCredit="true".
        ''' </summary>
        Private isCreditFieldSpecified As Boolean

        ''' <summary>
        ''' Unlike AttributedAccountType, this Currency has no constructor default, so it stays
        ''' Nothing and the attribute is left out until a caller sets it.
        ''' </summary>
        Private currencyField As String

        ''' <summary>
        ''' The amount is the element text. Decimal is written with the invariant culture, so
        ''' 1234.50 appears as 1234.50 with a dot whatever the machine's locale.
        ''' </summary>
        Private valueField As Decimal

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property isCredit() As Boolean
            Get
                Return Me.isCreditField
            End Get
            Set(ByVal value As Boolean)
                Me.isCreditField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property isCreditSpecified() As Boolean
            Get
                Return Me.isCreditFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.isCreditFieldSpecified = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(ByVal value As String)
                Me.currencyField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Decimal)
                Me.valueField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVUResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVUResponseOrderDataType

        ''' <summary>
        ''' Each entry becomes an OrderDetails element under HVUResponseOrderData; a null array
        ''' writes a root with no details.
        ''' </summary>
        Private orderDetailsField() As HVUOrderDetailsType

        ''' <summary>
        ''' Unknown children of HVUResponseOrderData are kept and written back.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("OrderDetails")>
        Public Property OrderDetails() As HVUOrderDetailsType()
            Get
                Return Me.orderDetailsField
            End Get
            Set(ByVal value As HVUOrderDetailsType())
                Me.orderDetailsField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = Value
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
        ''' Service is a child element typed by RestrictedServiceType; null omits it.
        ''' </summary>
        Private serviceField As RestrictedServiceType

        ''' <summary>
        ''' Order identifier kept as token-typed text, stored unchanged.
        ''' </summary>
        Private orderIDField As String

        ''' <summary>
        ''' Same rule as the HVD OrderDataSize: positiveInteger kept as a string with no range
        ''' check, so a value such as "0" would still be written.
        ''' </summary>
        Private orderDataSizeField As String

        ''' <summary>
        ''' SigningInfo carries its data as attributes on a single element; null omits it.
        ''' </summary>
        Private signingInfoField As HVUSigningInfoType

        ''' <summary>
        ''' Reuses SignerInfoType, so signer entries here serialize exactly like those under
        ''' HVDResponseOrderData, one SignerInfo element each.
        ''' </summary>
        Private signerInfoField() As SignerInfoType

        ''' <summary>
        ''' OriginatorInfo holds partner, user, name and timestamp in its own element; null omits
        ''' it.
        ''' </summary>
        Private originatorInfoField As HVUOriginatorInfoType

        ''' <summary>
        ''' Free text typed normalizedString, written as AdditionalOrderInfo only when not null.
        ''' </summary>
        Private additionalOrderInfoField As String

        ''' <summary>
        ''' Keeps unknown children of each OrderDetails element.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property Service() As RestrictedServiceType
            Get
                Return Me.serviceField
            End Get
            Set(ByVal value As RestrictedServiceType)
                Me.serviceField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>
        Public Property OrderDataSize() As String
            Get
                Return Me.orderDataSizeField
            End Get
            Set(ByVal value As String)
                Me.orderDataSizeField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property SigningInfo() As HVUSigningInfoType
            Get
                Return Me.signingInfoField
            End Get
            Set(ByVal value As HVUSigningInfoType)
                Me.signingInfoField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SignerInfo")>
        Public Property SignerInfo() As SignerInfoType()
            Get
                Return Me.signerInfoField
            End Get
            Set(ByVal value As SignerInfoType())
                Me.signerInfoField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OriginatorInfo() As HVUOriginatorInfoType
            Get
                Return Me.originatorInfoField
            End Get
            Set(ByVal value As HVUOriginatorInfoType)
                Me.originatorInfoField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>
        Public Property AdditionalOrderInfo() As String
            Get
                Return Me.additionalOrderInfoField
            End Get
            Set(ByVal value As String)
                Me.additionalOrderInfoField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = Value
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
        ''' A Boolean attribute with no Specified member, so readyToBeSigned is always present in
        ''' the output, false by default.
        ''' </summary>
        Private readyToBeSignedField As Boolean

        ''' <summary>
        ''' positiveInteger as text. Nothing here compares it with NumSigDone; for example "2"
        ''' required and "1" done both pass through as given.
        ''' </summary>
        Private numSigRequiredField As String

        ''' <summary>
        ''' nonNegativeInteger as text, so "0" is a valid value; callers keep it in line with
        ''' NumSigRequired themselves.
        ''' </summary>
        Private numSigDoneField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property readyToBeSigned() As Boolean
            Get
                Return Me.readyToBeSignedField
            End Get
            Set(ByVal value As Boolean)
                Me.readyToBeSignedField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>
        Public Property NumSigRequired() As String
            Get
                Return Me.numSigRequiredField
            End Get
            Set(ByVal value As String)
                Me.numSigRequiredField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>
        Public Property NumSigDone() As String
            Get
                Return Me.numSigDoneField
            End Get
            Set(ByVal value As String)
                Me.numSigDoneField = Value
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
        ''' Same element layout as SignerInfoType but without Permission.
        ''' </summary>
        Private partnerIDField As String

        Private userIDField As String

        Private nameField As String

        ''' <summary>
        ''' Written as xs:dateTime, and written as Date.MinValue when never set, since a Date has no
        ''' null state here.
        ''' </summary>
        Private timestampField As Date

        ''' <summary>
        ''' Unknown children of OriginatorInfo are kept for the round trip.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property PartnerID() As String
            Get
                Return Me.partnerIDField
            End Get
            Set(ByVal value As String)
                Me.partnerIDField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(ByVal value As String)
                Me.userIDField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property Timestamp() As Date
            Get
                Return Me.timestampField
            End Get
            Set(ByVal value As Date)
                Me.timestampField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:org:ebics:H005"),  _
     System.Xml.Serialization.XmlRootAttribute("HVZResponseOrderData", [Namespace]:="urn:org:ebics:H005", IsNullable:=False)>  _
    Public Class HVZResponseOrderDataType

        ''' <summary>
        ''' Each entry becomes an OrderDetails element under HVZResponseOrderData; the entry type is
        ''' HVZOrderDetailsType, not the HVU type with the same element name.
        ''' </summary>
        Private orderDetailsField() As HVZOrderDetailsType

        ''' <summary>
        ''' Unknown children of HVZResponseOrderData are kept here and written back after the
        ''' OrderDetails elements.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("OrderDetails")>
        Public Property OrderDetails() As HVZOrderDetailsType()
            Get
                Return Me.orderDetailsField
            End Get
            Set(ByVal value As HVZOrderDetailsType())
                Me.orderDetailsField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = Value
            End Set
        End Property
    End Class

End Namespace
