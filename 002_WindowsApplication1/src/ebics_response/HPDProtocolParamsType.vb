' Protocol capability parameters. A version block names the protocol, authentication, encryption
' and signature versions, and five feature elements each carry a supported flag. Every feature
' class pairs a DefaultValue of True with a constructor that sets True, so an element with no
' supported attribute reads as supported, and only a False flag appears in the output. Other
' attributes on the feature elements go to AnyAttr and other child elements go to Any, so both
' survive a read and write.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HPDProtocolParamsType

    Public Version As HPDVersionType

    ''' <summary>
    ''' Each feature element is optional. A Nothing field here means the element was absent, which
    ''' differs from an element that is present with supported left at its default.
    ''' </summary>
    Public Recovery As HPDProtocolParamsTypeRecovery

    Public PreValidation As HPDProtocolParamsTypePreValidation

    Public X509Data As HPDProtocolParamsTypeX509Data

    Public ClientDataDownload As HPDProtocolParamsTypeClientDataDownload

    Public DownloadableOrderData As HPDProtocolParamsTypeDownloadableOrderData

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HPDVersionType

    ''' <summary>
    ''' Version strings are kept as raw text, and the class does not parse or compare them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Protocol As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Authentication As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Encryption As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
    Public Signature As String

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HPDProtocolParamsTypeRecovery

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(True)> _
    Public supported As Boolean

    ''' <summary>
    ''' Collects attributes on this element whose names the class does not map.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute

    Public Sub New()
        MyBase.New()
        Me.supported = True
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HPDProtocolParamsTypePreValidation

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(True)> _
    Public supported As Boolean

    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute

    Public Sub New()
        MyBase.New()
        Me.supported = True
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HPDProtocolParamsTypeX509Data

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(True)> _
    Public supported As Boolean

    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute

    ''' <summary>
    ''' This second flag has the opposite default, so persistent is written only when True and reads
    ''' as False when missing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(False)> _
    Public persistent As Boolean

    ''' <summary>
    ''' Both assignments must stay in step with the DefaultValue attributes above. Otherwise an
    ''' absent attribute would read back differently from what the serializer omitted.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.supported = True
        Me.persistent = False
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HPDProtocolParamsTypeClientDataDownload

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(True)> _
    Public supported As Boolean

    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute

    Public Sub New()
        MyBase.New()
        Me.supported = True
    End Sub
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class HPDProtocolParamsTypeDownloadableOrderData

    <System.Xml.Serialization.XmlAttributeAttribute(), _
     System.ComponentModel.DefaultValueAttribute(True)> _
    Public supported As Boolean

    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute

    Public Sub New()
        MyBase.New()
        Me.supported = True
    End Sub
End Class
End Namespace
