' Describes one signer: partner and user IDs, name, signing time and a permission whose
' authorisation level is an attribute. HVD response data and HVU and HVZ order details each hold
' an array of these.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class SignerInfoType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public PartnerID As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public UserID As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
    Public Name As String

    ''' <summary>
    ''' With no data type given, the timestamp is written as a full dateTime.
    ''' </summary>
    Public Timestamp As Date

    Public Permission As SignerInfoTypePermission

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class SignerInfoTypePermission

    ''' <summary>
    ''' Unlike in UserPermissionType, AuthorisationLevel has no Specified flag here, so it is always
    ''' written. Other attributes beside it go to AnyAttr.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public AuthorisationLevel As AuthorisationLevelType

    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute
End Class
End Namespace
