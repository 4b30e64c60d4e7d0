' User information for an HTD response: a user ID with a status attribute, a name and a list of
' permissions. Each permission names order types, an account, a maximum amount and an optional
' authorisation level, and other attributes and elements are kept in AnyAttr and Any.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class UserInfoType

    Public UserID As UserInfoTypeUserID

    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
    Public Name As String

    <System.Xml.Serialization.XmlElementAttribute("Permission")> _
    Public Permission() As UserPermissionType

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class UserInfoTypeUserID

    ''' <summary>
    ''' Status is text under the nonNegativeInteger data type and is omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
    Public Status As String

    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
    Public Value As String
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class UserPermissionType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public OrderTypes As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public AccountID As String

    ''' <summary>
    ''' MaxAmount reuses AmountType, so its currency defaults to EUR.
    ''' </summary>
    Public MaxAmount As AmountType

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public AuthorisationLevel As AuthorisationLevelType

    ''' <summary>
    ''' AuthorisationLevel is written only when this flag is True, and reading sets the flag when
    ''' the attribute is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public AuthorisationLevelSpecified As Boolean

    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute
End Class
End Namespace
