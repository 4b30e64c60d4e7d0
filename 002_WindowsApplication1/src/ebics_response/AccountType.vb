' Classes that XmlSerializer maps to an account description in the protocol's XML namespace. An
' account holds a holder name, a Currency and Description carried as attributes, one choice of
' account number form and one choice of bank code form, and each form has its own small class.
' PreValidationAccountAuthType adds an amount to the base account. Each DefaultValue is matched by
' a constructor assignment, so an omitted attribute reads back as the same value the serializer
' skips when writing.
Imports System.Xml.Serialization
Imports System.ComponentModel
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreValidationAccountAuthType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PartnerInfoTypeAccountInfo))> _
Public Class AccountType

    ''' <summary>
    ''' The runtime type of each entry picks its element name: an AccountTypeAccountNumber is
    ''' written as AccountNumber and an AccountTypeNationalAccountNumber as NationalAccountNumber.
    ''' Reading maps the element name back to that class, and an entry of any other type cannot be
    ''' serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AccountTypeAccountNumber)), _
     System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AccountTypeNationalAccountNumber))> _
    Public Items() As Object

    ''' <summary>
    ''' The bank code choice works the same way, so reading a NationalBankCode element yields an
    ''' AccountTypeNationalBankCode entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AccountTypeNationalBankCode)), _
     System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AccountTypeBankCode))> _
    Public Items1() As Object

    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
    Public AccountHolder As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token"), _
     System.ComponentModel.DefaultValueAttribute("EUR")> _
    Public Currency As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
    Public Description As String

    ''' <summary>
    ''' EUR matches the declared default, so the serializer leaves Currency out when it is EUR, and
    ''' a document without the attribute keeps this value.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Currency = "EUR"
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AccountTypeAccountNumber

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(False)> _
    Public international As Boolean

    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
    Public Value As String

    ''' <summary>
    ''' False matches the DefaultValue, so international is written only when True and reads as
    ''' False when missing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.international = False
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AccountTypeNationalAccountNumber

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public format As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
    Public Value As String
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AccountTypeNationalBankCode

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public format As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")> _
    Public Value As String
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class AccountTypeBankCode

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(False)> _
    Public international As Boolean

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
Public Class PreValidationAccountAuthType
    Inherits AccountType

    ''' <summary>
    ''' Amount is written as a child element after the members inherited from AccountType.
    ''' </summary>
    Public Amount As AmountType

End Class
End Namespace
