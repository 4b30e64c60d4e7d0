' Classes for an HVT response: a list of order summaries with a stated count, and an account type
' whose account numbers, bank codes and holder each carry a role and description.
' HVTResponseOrderData supplies the root element and adds nothing to its base. The base lists it
' as an included type, so an instance held in a base-typed slot is written with xsi:type.
' HVTAccountInfoType likewise derives from AttributedAccountType, so order summaries reuse every
' attributed account member.
Imports System.Xml.Serialization
Namespace ebics_response
''' <summary>
''' XmlRoot gives no element name, so the root element takes the class name HVTResponseOrderData.
''' Deserialize with this type, not its base, to read such a document.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
Public Class HVTResponseOrderData
    Inherits HVTResponseOrderDataType

End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HVTResponseOrderData))> _
Public Class HVTResponseOrderDataType

    ''' <summary>
    ''' The count is kept as text and is not checked against the number of OrderInfo entries, so
    ''' readers should not assume the two match.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
    Public NumOrderInfos As String

    ''' <summary>
    ''' Each OrderInfo child becomes one array entry, in document order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrderInfo")> _
    Public OrderInfo() As HVTOrderInfoType

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HVTAccountInfoType
    Inherits AttributedAccountType

End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HVTAccountInfoType))> _
Public Class AttributedAccountType

    ''' <summary>
    ''' This is the same runtime-type choice as in AccountType, but it uses the attributed classes
    ''' that add Role and Description.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AttributedAccountTypeAccountNumber)), _
     System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AttributedAccountTypeNationalAccountNumber))> _
    Public Items() As Object

    <System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AttributedAccountTypeNationalBankCode)), _
     System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AttributedAccountTypeBankCode))> _
    Public Items1() As Object

    ''' <summary>
    ''' Unlike in AccountType, the holder is an element with its own Role and Description attributes
    ''' rather than plain text.
    ''' </summary>
    Public AccountHolder As AttributedAccountTypeAccountHolder

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), _
     System.ComponentModel.DefaultValueAttribute("EUR")> _
    Public Currency As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
    Public Description As String

    ''' <summary>
    ''' EUR matches the DefaultValue on Currency, so an omitted attribute and a newly created object
    ''' agree.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Currency = "EUR"
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AttributedAccountTypeAccountNumber

    ''' <summary>
    ''' Role has no default and no Specified flag, so it is always written, even on a new instance.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Role As AccountNumberRoleType

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
    Public Description As String

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(False)> _
    Public international As Boolean

    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
    Public Value As String

    Public Sub New()
        MyBase.New()
        Me.international = False
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AttributedAccountTypeNationalAccountNumber

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Role As AccountNumberRoleType

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
    Public Description As String

    ''' <summary>
    ''' Alongside the role, this form adds a format attribute, and the number itself is element
    ''' text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public format As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
    Public Value As String
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AttributedAccountTypeNationalBankCode

    ''' <summary>
    ''' Bank code roles use a separate type from account number roles.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Role As BankCodeRoleType

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
    Public Description As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public format As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
    Public Value As String
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AttributedAccountTypeBankCode

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Role As BankCodeRoleType

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
    Public Description As String

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(False)> _
    Public international As Boolean

    ''' <summary>
    ''' Prefix is an optional attribute, written only when it is not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Prefix As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
    Public Value As String

    Public Sub New()
        MyBase.New()
        Me.international = False
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AttributedAccountTypeAccountHolder

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Role As AccountHolderRoleType

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
    Public Description As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
    Public Value As String
End Class

End Namespace
