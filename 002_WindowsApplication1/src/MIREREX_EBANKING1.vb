' Defines XmlSerializer-mapped classes for a message's static header in the H003 namespace and the
' pieces it nests: a product description, a pair of bank public-key digest entries with a
' signature text, and two digest-related types. Each class follows one pattern: public Obj_ fields
' carry the XML element, attribute or text mapping, and XmlIgnore properties wrap them. Where a
' property holds a nested object, its getter creates it on first read. StaticHeaderType sits at
' the top; it holds a Product, an order-details object and a BankPubKeyDigests, which in turn
' holds an Authentication and an Encryption entry. DigestMethodType lives in the XML Signature
' namespace rather than the H003 one.
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
#Region "StaticHeader"

<System.SerializableAttribute(), _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="StaticHeaderType", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class StaticHeaderType
    ''' <summary>
    ''' String and object fields left Nothing are omitted because IsNullable is False. For example,
    ''' a header with only HostID, Nonce and PartnerID set writes just those three elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="HostID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_HostID As String
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Nonce", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Nonce As String
    ''' <summary>
    ''' The initializer stamps each new instance with the local clock at construction. The value is
    ''' written only when Obj_TimestampSpecified is True, and the initializer does not set it. A
    ''' header built without touching Timestamp or TimestampUtc therefore has no Timestamp element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Timestamp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Timestamp As Date = DateTime.Now
    ''' <summary>
    ''' XmlSerializer ties this flag to Obj_Timestamp by the name-plus-Specified pattern, and it
    ''' sets the flag True when a parsed document contains Timestamp.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_TimestampSpecified As Boolean
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="PartnerID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_PartnerID As String
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="UserID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_UserID As String
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="SystemID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SystemID As String
    ''' <summary>
    ''' Product, OrderDetails and BankPubKeyDigests are child objects. Like the strings, each is
    ''' left out while Nothing, and the lazy getters below are what usually bring them into being.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(Product), ElementName:="Product", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Product As Product
    <System.Xml.Serialization.XmlElementAttribute(GetType(StaticHeaderOrderDetailsType), ElementName:="OrderDetails", IsNullable:=False, _
    Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderDetails As StaticHeaderOrderDetailsType
    <System.Xml.Serialization.XmlElementAttribute(GetType(BankPubKeyDigests), ElementName:="BankPubKeyDigests", IsNullable:=False, _
    Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_BankPubKeyDigests As BankPubKeyDigests
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="SecurityMedium", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SecurityMedium As String
    ''' <summary>
    ''' Held as text, so the class does no check that the segment count is a non-negative integer.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="NumSegments", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="nonNegativeInteger", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_NumSegments As String
    ''' <summary>
    ''' Elements not matched by the named fields are collected here on read and written back on
    ''' write.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
    ''' <summary>
    ''' hexBinary makes the serializer render the byte array as hexadecimal text, two characters per
    ''' byte. For example, a 16-byte ID becomes 32 hex characters.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="TransactionID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_TransactionID() As Byte

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property HostID() As String
        Get
            Return Me.Obj_HostID
        End Get

        Set(ByVal value As String)
            Me.Obj_HostID = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Nonce() As String
        Get
            Return Me.Obj_Nonce
        End Get

        Set(ByVal value As String)
            Me.Obj_Nonce = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Timestamp() As Date
        Get
            Return Me.Obj_Timestamp
        End Get

        Set(ByVal value As Date)
            Me.Obj_Timestamp = value
            ' Assignment through the property turns on the Specified flag so the Timestamp element
            ' is written. Assigning Obj_Timestamp directly leaves it off.
            Me.Obj_TimestampSpecified = True
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TimestampUtc() As Date
        Get
            ' Converts the stored value to UTC on every read. ToUniversalTime treats a value whose
            ' Kind is Unspecified as local time.
            Return Me.Obj_Timestamp.ToUniversalTime
        End Get

        Set(ByVal value As Date)
            ' Stores the time as local. ToLocalTime treats an Unspecified value as UTC and leaves
            ' a Local one unchanged. For example, on a machine one hour ahead of UTC, assigning
            ' 10:00 UTC stores 11:00 local, and TimestampUtc reads back 10:00.
            Me.Obj_Timestamp = value.ToLocalTime()
            Me.Obj_TimestampSpecified = True
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PartnerID() As String
        Get
            Return Me.Obj_PartnerID
        End Get

        Set(ByVal value As String)
            Me.Obj_PartnerID = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property UserID() As String
        Get
            Return Me.Obj_UserID
        End Get

        Set(ByVal value As String)
            Me.Obj_UserID = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SystemID() As String
        Get
            Return Me.Obj_SystemID
        End Get

        Set(ByVal value As String)
            Me.Obj_SystemID = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Product() As Product
        Get
            ' The first read creates an empty Product, so the header then carries a Product
            ' element even with no attributes or text set.
            If (Me.Obj_Product Is Nothing) Then
                Me.Obj_Product = New Product()
            End If
            Return Me.Obj_Product
        End Get

        Set(ByVal value As Product)
            Me.Obj_Product = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderDetails() As StaticHeaderOrderDetailsType
        Get
            ' Reading OrderDetails on a header that should carry none still adds an empty
            ' OrderDetails element. To test only for presence, check Obj_OrderDetails instead.
            If (Me.Obj_OrderDetails Is Nothing) Then
                Me.Obj_OrderDetails = New StaticHeaderOrderDetailsType()
            End If
            Return Me.Obj_OrderDetails
        End Get

        Set(ByVal value As StaticHeaderOrderDetailsType)
            Me.Obj_OrderDetails = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property BankPubKeyDigests() As BankPubKeyDigests
        Get
            ' Chaining header.BankPubKeyDigests.Authentication creates both the digests container
            ' and its Authentication entry, and leaves Encryption Nothing until it is read too.
            If (Me.Obj_BankPubKeyDigests Is Nothing) Then
                Me.Obj_BankPubKeyDigests = New BankPubKeyDigests()
            End If
            Return Me.Obj_BankPubKeyDigests
        End Get

        Set(ByVal value As BankPubKeyDigests)
            Me.Obj_BankPubKeyDigests = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SecurityMedium() As String
        Get
            Return Me.Obj_SecurityMedium
        End Get

        Set(ByVal value As String)
            Me.Obj_SecurityMedium = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NumSegments() As String
        Get
            Return Me.Obj_NumSegments
        End Get

        Set(ByVal value As String)
            Me.Obj_NumSegments = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TransactionID() As Byte()
        Get
            ' Returns the stored array itself, so changing its bytes afterwards changes what is
            ' serialized.
            Return Me.Obj_TransactionID
        End Get

        Set(ByVal value() As Byte)
            Me.Obj_TransactionID = value
        End Set
    End Property
End Class


''' <summary>
''' Maps to one element whose two attributes and text content come from the three fields. For
''' example, Language "de", InstituteID "Bank" and Value "Client" serialize as a Product element
''' with those two attributes and the text Client.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Product", [Namespace]:="http://www.ebics.org/H003")> _
Public Class Product
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Language", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="language", [Namespace]:="http://www.ebics.org/H003"), _
             System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Language As String 'Sprache des Produktes nach RFC 1766, im Falle des Sprachcodes „de“ nach ISO 639 und des Ländercodes CH oder AT nach ISO 3166
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="InstituteID", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString", [Namespace]:="http://www.ebics.org/H003"), _
             System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_InstituteID As String 'Die zwischen Kunde und Bank vereinbarte Institutsbezeichnung des Produzenten.
    ''' <summary>
    ''' XmlText places this string as the element's character content rather than as a child
    ''' element. Nothing gives an element with attributes only.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
             System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Language() As String
        Get
            Return Me.Obj_Language
        End Get

        Set(ByVal value As String)
            Me.Obj_Language = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property InstituteID() As String
        Get
            Return Me.Obj_InstituteID
        End Get

        Set(ByVal value As String)
            Me.Obj_InstituteID = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            Return Me.Obj_Value
        End Get

        Set(ByVal value As String)
            Me.Obj_Value = value
        End Set
    End Property
End Class


''' <summary>
''' Groups two key-digest entries and a signature text. Each entry is a PubKeyDigestType subclass
''' that adds a Version attribute, so the serializer writes the base type's mapped content inside
''' Authentication and Encryption elements that carry that attribute.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankPubKeyDigests", [Namespace]:="http://www.ebics.org/H003")> _
Public Class BankPubKeyDigests
    <System.Xml.Serialization.XmlElementAttribute(GetType(Authentication), ElementName:="Authentication", IsNullable:=False, _
      Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Authentication As Authentication
    <System.Xml.Serialization.XmlElementAttribute(GetType(Encryption), ElementName:="Encryption", IsNullable:=False, _
      Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Encryption As Encryption
    ''' <summary>
    ''' No DataType is given, so the string becomes the plain text content of the Signature element,
    ''' and Nothing omits the element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Signature", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Signature As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Authentication() As Authentication
        Get
            If (Me.Obj_Authentication Is Nothing) Then
                Me.Obj_Authentication = New Authentication()
            End If
            Return Me.Obj_Authentication
        End Get

        Set(ByVal value As Authentication)
            Me.Obj_Authentication = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Encryption() As Encryption
        Get
            If (Me.Obj_Encryption Is Nothing) Then
                Me.Obj_Encryption = New Encryption()
            End If
            Return Me.Obj_Encryption
        End Get

        Set(ByVal value As Encryption)
            Me.Obj_Encryption = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Signature() As String
        Get
            Return Me.Obj_Signature
        End Get

        Set(ByVal value As String)
            Me.Obj_Signature = value
        End Set
    End Property
End Class

''' <summary>
''' Authentication and Encryption have the same shape, each adding one Version attribute to
''' PubKeyDigestType. They differ only in XML type name and in the element they fill in
''' BankPubKeyDigests.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Authentication", [Namespace]:="http://www.ebics.org/H003")> _
Public Class Authentication
    Inherits PubKeyDigestType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Version", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Version As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Version() As String
        Get
            Return Me.Obj_Version
        End Get

        Set(ByVal value As String)
            Me.Obj_Version = value
        End Set
    End Property
End Class

<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Encryption", [Namespace]:="http://www.ebics.org/H003")> _
Public Class Encryption
    Inherits PubKeyDigestType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Version", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Version As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Version() As String
        Get
            Return Me.Obj_Version
        End Get

        Set(ByVal value As String)
            Me.Obj_Version = value
        End Set
    End Property
End Class

''' <summary>
''' Maps an element whose Algorithm attribute names the digest method as a URI. The element may
''' contain both text and arbitrary child elements: on read, text goes to Obj_Value and child
''' elements go to Any. Both are written back on serialization.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DigestMethodType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class DigestMethodType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Algorithm", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Algorithm As String
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Algorithm() As String
        Get
            Return Me.Obj_Algorithm
        End Get

        Set(ByVal value As String)
            Me.Obj_Algorithm = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            Return Me.Obj_Value
        End Get

        Set(ByVal value As String)
            Me.Obj_Value = value
        End Set
    End Property
End Class

''' <summary>
''' Holds a digest as raw bytes written as Base64 text content, tagged with a SignatureVersion
''' attribute. For example, a 20-byte digest becomes 28 Base64 characters, and a 32-byte one becomes
''' 44.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataDigestType", [Namespace]:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class DataDigestType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="SignatureVersion", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SignatureVersion As String
    <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value() As Byte

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SignatureVersion() As String
        Get
            Return Me.Obj_SignatureVersion
        End Get

        Set(ByVal value As String)
            Me.Obj_SignatureVersion = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As Byte()
        Get
            ' Returns the array itself, not a copy, so edits to it alter the serialized digest.
            Return Me.Obj_Value
        End Get

        Set(ByVal value() As Byte)
            Me.Obj_Value = value
        End Set
    End Property
End Class

#End Region
