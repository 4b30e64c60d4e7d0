' XML-serialization data classes for order data and signature structures in the H003 namespace and
' the XML Signature namespace, shaped for System.Xml.Serialization.XmlSerializer. Each class keeps
' its XML content in public Obj_ fields that carry the serialization attributes, and exposes
' XmlIgnore'd properties over those same fields as the programmatic API, so only the fields decide
' what is read or written. Getters for complex children lazily create an empty instance when the
' field is Nothing, which also makes that child appear in later output. Date members use the
' XmlSerializer "Specified" pattern, where a companion Boolean field decides whether the element
' or attribute is written. Arrays marked XmlAnyElement or XmlAnyAttribute capture unrecognised
' content so it survives a read/write round trip.
Imports System.Xml.Schema
Imports System.Xml.Serialization

''' <summary>
''' Request order data that carries a user's authentication and encryption public key information
''' together with the partner and user identifiers, serialized under the type name
''' HCARequestOrderDataType.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="HCARequestOrderDataType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HCARequestOrderDataType 
    
    ''' <summary>
    ''' IsNullable false means a Nothing field is omitted from the output rather than written with
    ''' xsi:nil, and on reading a missing element leaves the field Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AuthenticationPubKeyInfo", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(AuthenticationPubKeyInfoType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType 
    
    <System.Xml.Serialization.XmlElementAttribute("EncryptionPubKeyInfo", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(EncryptionPubKeyInfoType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_EncryptionPubKeyInfo As EncryptionPubKeyInfoType 
    
    <System.Xml.Serialization.XmlElementAttribute("PartnerID", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PartnerID As String
    
    <System.Xml.Serialization.XmlElementAttribute("UserID", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_UserID As String
    
    ''' <summary>
    ''' Collects any child elements the serializer does not map to a named field, so extension
    ''' content read from XML is written back unchanged; stays Nothing when no such elements exist.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    ''' <summary>
    ''' Reading this property never returns Nothing: the first read creates an empty
    ''' AuthenticationPubKeyInfoType and stores it in the field, so the element will then be
    ''' serialized even if the caller sets nothing on it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AuthenticationPubKeyInfo() As AuthenticationPubKeyInfoType 
        Get
            If (Obj_AuthenticationPubKeyInfo Is Nothing) Then
                Obj_AuthenticationPubKeyInfo = New AuthenticationPubKeyInfoType
            End If
            Return Obj_AuthenticationPubKeyInfo
        End Get
        Set
            Obj_AuthenticationPubKeyInfo = value
        End Set
    End Property
    
    ''' <summary>
    ''' Same lazy creation as AuthenticationPubKeyInfo; a plain read is enough to make an empty
    ''' EncryptionPubKeyInfo element appear in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EncryptionPubKeyInfo() As EncryptionPubKeyInfoType 
        Get
            If (Obj_EncryptionPubKeyInfo Is Nothing) Then
                Obj_EncryptionPubKeyInfo = New EncryptionPubKeyInfoType
            End If
            Return Obj_EncryptionPubKeyInfo
        End Get
        Set
            Obj_EncryptionPubKeyInfo = value
        End Set
    End Property
    
    ''' <summary>
    ''' PartnerID and UserID are plain pass-throughs with no lazy default, so they stay Nothing and
    ''' are omitted until assigned; the token data type means the serializer treats the text as a
    ''' whitespace-normalised string.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PartnerID() As String
        Get
            Return Obj_PartnerID
        End Get
        Set
            Obj_PartnerID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property UserID() As String
        Get
            Return Obj_UserID
        End Get
        Set
            Obj_UserID = value
        End Set
    End Property
End Class

''' <summary>
''' Response order data made of two child blocks, access parameters and protocol parameters, each
''' created on first read through its property.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="HPDResponseOrderDataType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HPDResponseOrderDataType 
    
    ''' <summary>
    ''' Both child fields are omitted from the XML while Nothing, because IsNullable is false.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AccessParams", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(HPDAccessParamsType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AccessParams As HPDAccessParamsType 
    
    <System.Xml.Serialization.XmlElementAttribute("ProtocolParams", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(HPDProtocolParamsType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ProtocolParams As HPDProtocolParamsType 
    
    ''' <summary>
    ''' First read replaces a Nothing field with a new HPDAccessParamsType, so callers can fill
    ''' nested values without creating the child themselves.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AccessParams() As HPDAccessParamsType 
        Get
            If (Obj_AccessParams Is Nothing) Then
                Obj_AccessParams = New HPDAccessParamsType
            End If
            Return Obj_AccessParams
        End Get
        Set
            Obj_AccessParams = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazily creates the protocol parameters block on first read, with the same effect on
    ''' serialization as AccessParams.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ProtocolParams() As HPDProtocolParamsType 
        Get
            If (Obj_ProtocolParams Is Nothing) Then
                Obj_ProtocolParams = New HPDProtocolParamsType
            End If
            Return Obj_ProtocolParams
        End Get
        Set
            Obj_ProtocolParams = value
        End Set
    End Property
End Class

''' <summary>
''' Response order data holding a flat list of OrderDetails entries plus any unmapped extension
''' elements.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="HVZResponseOrderDataType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HVZResponseOrderDataType 
    
    ''' <summary>
    ''' XmlElement on a collection field makes each item serialize as its own repeated OrderDetails
    ''' element with no wrapping list element; the Type argument tells the serializer that items are
    ''' HVZOrderDetailsType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrderDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(HVZOrderDetailsType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderDetailsCollection As HVZOrderDetailsTypeCollection 
    
    ''' <summary>
    ''' Holds extension elements that follow or sit among the mapped ones, preserving them across a
    ''' read and write.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    ''' <summary>
    ''' The getter always returns a collection object, creating an empty one when needed; an empty
    ''' collection writes no OrderDetails elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrderDetailsCollection() As HVZOrderDetailsTypeCollection 
        Get
            If (Obj_OrderDetailsCollection Is Nothing) Then
                Obj_OrderDetailsCollection = New HVZOrderDetailsTypeCollection
            End If
            Return Obj_OrderDetailsCollection
        End Get
        Set
            Obj_OrderDetailsCollection = value
        End Set
    End Property
End Class

''' <summary>
''' An RSA public key as modulus and exponent byte arrays in the XML Signature namespace.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.w3.org/2000/09/xmldsig#", TypeName:="RSAKeyValueType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class RSAKeyValueType 
    
    ''' <summary>
    ''' The base64Binary data type makes the serializer write the bytes as base64 text and decode
    ''' that text back into a byte array on read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Modulus", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Modulus() As Byte
    
    ''' <summary>
    ''' Encoded the same way as Modulus; Nothing means the Exponent element is left out entirely.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Exponent", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.w3.org/2000/09/xmldsig#"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Exponent() As Byte
    
    ''' <summary>
    ''' Returns and stores the array reference itself, so changing the returned array's bytes
    ''' changes what is serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Modulus() As Byte()
        Get
            Return Obj_Modulus
        End Get
        Set
            Obj_Modulus = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Exponent() As Byte()
        Get
            Return Obj_Exponent
        End Get
        Set
            Obj_Exponent = value
        End Set
    End Property
End Class

''' <summary>
''' A signature value whose element text is the base64-encoded signature bytes, with an optional Id
''' attribute.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.w3.org/2000/09/xmldsig#", TypeName:="SignatureValueType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class SignatureValueType 
    
    ''' <summary>
    ''' Unqualified form means the Id attribute is written without a namespace prefix; the ID data
    ''' type marks it as a document-unique identifier in the schema sense.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", Namespace:="http://www.w3.org/2000/09/xmldsig#"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Id As String
    
    ''' <summary>
    ''' XmlText places the bytes directly as the element's text content, base64-encoded, instead of
    ''' as a child element.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value() As Byte
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Id() As String
        Get
            Return Obj_Id
        End Get
        Set
            Obj_Id = value
        End Set
    End Property
    
    ''' <summary>
    ''' Hands back the same byte array held in Obj_Value; no copy is made here.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Value() As Byte()
        Get
            Return Obj_Value
        End Get
        Set
            Obj_Value = value
        End Set
    End Property
End Class

''' <summary>
''' A public key digest: base64 digest bytes as element text and the digest algorithm identifier as
''' an attribute.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="PubKeyDigestType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class PubKeyDigestType 
    
    ''' <summary>
    ''' Algorithm is an anyURI attribute, written only when the field is not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("Algorithm", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Algorithm As String
    
    ''' <summary>
    ''' The digest bytes become the element's text, base64-encoded, as in SignatureValueType.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value() As Byte
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Algorithm() As String
        Get
            Return Obj_Algorithm
        End Get
        Set
            Obj_Algorithm = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Value() As Byte()
        Get
            Return Obj_Value
        End Get
        Set
            Obj_Value = value
        End Set
    End Property
End Class

''' <summary>
''' Receipt response carrying a return code, an optional bank parameter timestamp and extension
''' elements.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="TransferReceiptResponseType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class TransferReceiptResponseType 
    
    ''' <summary>
    ''' Written as a token element and omitted while Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ReturnCodeReceipt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ReturnCodeReceipt As String
    
    ''' <summary>
    ''' Date is a value type, so whether this element is written is governed by
    ''' Obj_TimestampBankParameterSpecified, not by a Nothing check.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TimestampBankParameter", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TimestampBankParameter As Date
    
    ''' <summary>
    ''' XmlSerializer pairs this field with Obj_TimestampBankParameter by name: the date element is
    ''' written only when it is True, and reading XML that contains the element sets it to True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TimestampBankParameterSpecified As Boolean
    
    ''' <summary>
    ''' Preserves unmapped child elements across deserialization and serialization.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ReturnCodeReceipt() As String
        Get
            Return Obj_ReturnCodeReceipt
        End Get
        Set
            Obj_ReturnCodeReceipt = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting through this property also marks the value as specified, so the element is written;
    ''' assigning the field directly does not, and the new value would be left out of the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TimestampBankParameter() As Date
        Get
            Return Obj_TimestampBankParameter
        End Get
        Set
            Obj_TimestampBankParameter = value
            Obj_TimestampBankParameterSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' A UTC view of the same stored value: the getter converts the stored local value to UTC and
    ''' the setter converts the input to local time before storing it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TimestampBankParameterUtc() As Date
        Get
            ' ToUniversalTime assumes an Unspecified-kind value is local; for example with a
            ' stored 11:00 local time in a UTC+1 zone this returns 10:00.
            Return Obj_TimestampBankParameter.ToUniversalTime
        End Get
        Set
            ' ToLocalTime treats an Unspecified-kind input as UTC and leaves a Local-kind input
            ' unchanged, so setting 10:00 UTC in a UTC+1 zone stores 11:00.
            Obj_TimestampBankParameter = value.ToLocalTime
            ' Like the plain setter, marks the element for output.
            Obj_TimestampBankParameterSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Gives the timestamp a current-time default; because the Specified flag stays False, a
    ''' freshly built object still writes no TimestampBankParameter element until a property setter
    ''' runs.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' The serializer runs this constructor before filling fields, so if the read XML lacks the
        ' element, the field keeps this construction-time value and the Specified flag stays
        ' False.
        Me.Obj_TimestampBankParameter = Date.Now
    End Sub
End Class

''' <summary>
''' A generic signature object with Id, MimeType and Encoding attributes, text content and one
''' arbitrary child element.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.w3.org/2000/09/xmldsig#", TypeName:="ObjectType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ObjectType 
    
    ''' <summary>
    ''' All three attributes are unqualified and omitted while their fields are Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", Namespace:="http://www.w3.org/2000/09/xmldsig#"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Id As String
    
    <System.Xml.Serialization.XmlAttributeAttribute("MimeType", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="string", Namespace:="http://www.w3.org/2000/09/xmldsig#"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_MimeType As String
    
    <System.Xml.Serialization.XmlAttributeAttribute("Encoding", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", Namespace:="http://www.w3.org/2000/09/xmldsig#"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Encoding As String
    
    ''' <summary>
    ''' A single XmlElement rather than an array, so this member holds only one unmapped child
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any As System.Xml.XmlElement
    
    ''' <summary>
    ''' XmlText maps the element's character content to this string, which allows text alongside the
    ''' arbitrary child element.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Id() As String
        Get
            Return Obj_Id
        End Get
        Set
            Obj_Id = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MimeType() As String
        Get
            Return Obj_MimeType
        End Get
        Set
            Obj_MimeType = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Encoding() As String
        Get
            Return Obj_Encoding
        End Get
        Set
            Obj_Encoding = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Value() As String
        Get
            Return Obj_Value
        End Get
        Set
            Obj_Value = value
        End Set
    End Property
End Class

''' <summary>
''' Describes how the payload is encrypted: a digest identifying the recipient's encryption public
''' key and the encrypted transaction key bytes.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="DataEncryptionInfoType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class DataEncryptionInfoType 
    
    ''' <summary>
    ''' The element is typed as EncryptionPubKeyDigest, which adds a Version attribute to the
    ''' algorithm and digest text of PubKeyDigestType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EncryptionPubKeyDigest", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(EncryptionPubKeyDigest)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_EncryptionPubKeyDigest As EncryptionPubKeyDigest 
    
    ''' <summary>
    ''' The transaction key travels as base64 text; Nothing leaves the element out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TransactionKey", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TransactionKey() As Byte
    
    ''' <summary>
    ''' Preserves unmapped child elements during a round trip.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    ''' <summary>
    ''' Lazily creates an empty digest on first read, after which the element is always serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EncryptionPubKeyDigest() As EncryptionPubKeyDigest 
        Get
            If (Obj_EncryptionPubKeyDigest Is Nothing) Then
                Obj_EncryptionPubKeyDigest = New EncryptionPubKeyDigest
            End If
            Return Obj_EncryptionPubKeyDigest
        End Get
        Set
            Obj_EncryptionPubKeyDigest = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TransactionKey() As Byte()
        Get
            Return Obj_TransactionKey
        End Get
        Set
            Obj_TransactionKey = value
        End Set
    End Property
End Class

''' <summary>
''' The encryption key digest element: inherits the Algorithm attribute and base64 text value from
''' PubKeyDigestType and adds a Version attribute.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="EncryptionPubKeyDigest")>  _
<System.SerializableAttribute()>  _
Public Class EncryptionPubKeyDigest 
    Inherits PubKeyDigestType 
    
    ''' <summary>
    ''' Version is an unqualified token attribute, written only when set.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("Version", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Version As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Version() As String
        Get
            Return Obj_Version
        End Get
        Set
            Obj_Version = value
        End Set
    End Property
End Class

''' <summary>
''' Order parameters that identify one order by partner, order type and order ID, plus flags and a
''' repeatable list of named parameters.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="HVTOrderParamsType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HVTOrderParamsType 
    
    <System.Xml.Serialization.XmlElementAttribute("PartnerID", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PartnerID As String
    
    ''' <summary>
    ''' Element type is OrderTType; whether it is omitted when empty depends on OrderTType being a
    ''' reference type, which the serializer decides from its declaration.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrderType", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(OrderTType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderType As OrderTType
    
    <System.Xml.Serialization.XmlElementAttribute("OrderID", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderID As String
    
    ''' <summary>
    ''' Declared as OrderFlags, so the serializer writes it with that type's own XML type name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrderFlags", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(OrderFlags)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderFlags As OrderFlags
    
    ''' <summary>
    ''' Each Parameter item is written as its own repeated Parameter element directly inside this
    ''' element, without a wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Parameter", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(Parameter)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ParameterCollection As ParameterCollection
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PartnerID() As String
        Get
            Return Obj_PartnerID
        End Get
        Set
            Obj_PartnerID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrderType() As OrderTType
        Get
            Return Obj_OrderType
        End Get
        Set
            Obj_OrderType = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrderID() As String
        Get
            Return Obj_OrderID
        End Get
        Set
            Obj_OrderID = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading OrderFlags creates an empty flags object when none exists, which then appears in the
    ''' serialized output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrderFlags() As OrderFlags
        Get
            If (Obj_OrderFlags Is Nothing) Then
                Obj_OrderFlags = New OrderFlags
            End If
            Return Obj_OrderFlags
        End Get
        Set
            Obj_OrderFlags = value
        End Set
    End Property
    
    ''' <summary>
    ''' Always returns a collection, creating an empty one when needed; an empty collection produces
    ''' no Parameter elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ParameterCollection() As ParameterCollection
        Get
            If (Obj_ParameterCollection Is Nothing) Then
                Obj_ParameterCollection = New ParameterCollection
            End If
            Return Obj_ParameterCollection
        End Get
        Set
            Obj_ParameterCollection = value
        End Set
    End Property
End Class

''' <summary>
''' Reuses everything from HVTOrderFlagsType unchanged and only gives the type its own XML type
''' name, OrderFlags.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="OrderFlags")>  _
<System.SerializableAttribute()>  _
Public Class OrderFlags 
    Inherits HVTOrderFlagsType 
End Class

''' <summary>
''' An account description for pre-validation that extends AccountType with an Amount element.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="PreValidationAccountAuthType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class PreValidationAccountAuthType 
    Inherits AccountType 
    
    ''' <summary>
    ''' The Amount element is omitted while the field is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Amount", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(AmountType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Amount As AmountType
    
    ''' <summary>
    ''' First read creates an empty AmountType, so reading alone makes an Amount element appear in
    ''' later output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Amount() As AmountType
        Get
            If (Obj_Amount Is Nothing) Then
                Obj_Amount = New AmountType
            End If
            Return Obj_Amount
        End Get
        Set
            Obj_Amount = value
        End Set
    End Property
End Class

''' <summary>
''' The signed part of an XML signature: canonicalization method, signature method and one or more
''' references, with an optional Id attribute.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.w3.org/2000/09/xmldsig#", TypeName:="SignedInfoType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class SignedInfoType 
    
    <System.Xml.Serialization.XmlAttributeAttribute("Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", Namespace:="http://www.w3.org/2000/09/xmldsig#"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Id As String
    
    ''' <summary>
    ''' Both method elements are omitted while Nothing, and each is created on first read through
    ''' its property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CanonicalizationMethod", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#", Type:=GetType(CanonicalizationMethod)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_CanonicalizationMethod As CanonicalizationMethod 
    
    <System.Xml.Serialization.XmlElementAttribute("SignatureMethod", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#", Type:=GetType(SignatureMethod)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_SignatureMethod As SignatureMethod 
    
    ''' <summary>
    ''' References serialize as repeated Reference elements with no wrapper, in collection order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Reference", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.w3.org/2000/09/xmldsig#", Type:=GetType(Reference)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ReferenceCollection As ReferenceCollection
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Id() As String
        Get
            Return Obj_Id
        End Get
        Set
            Obj_Id = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazily creates the CanonicalizationMethod child on first read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CanonicalizationMethod() As CanonicalizationMethod 
        Get
            If (Obj_CanonicalizationMethod Is Nothing) Then
                Obj_CanonicalizationMethod = New CanonicalizationMethod
            End If
            Return Obj_CanonicalizationMethod
        End Get
        Set
            Obj_CanonicalizationMethod = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazily creates the SignatureMethod child on first read, with the same serialization effect.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SignatureMethod() As SignatureMethod 
        Get
            If (Obj_SignatureMethod Is Nothing) Then
                Obj_SignatureMethod = New SignatureMethod
            End If
            Return Obj_SignatureMethod
        End Get
        Set
            Obj_SignatureMethod = value
        End Set
    End Property
    
    ''' <summary>
    ''' The getter guarantees a non-Nothing collection to which callers can add references directly.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ReferenceCollection() As ReferenceCollection
        Get
            If (Obj_ReferenceCollection Is Nothing) Then
                Obj_ReferenceCollection = New ReferenceCollection
            End If
            Return Obj_ReferenceCollection
        End Get
        Set
            Obj_ReferenceCollection = value
        End Set
    End Property
End Class

''' <summary>
''' Identifies a signer by partner, user and name, with an optional timestamp, a permission block
''' and extension elements.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="SignerInfoType")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class SignerInfoType 
    
    <System.Xml.Serialization.XmlElementAttribute("PartnerID", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PartnerID As String
    
    <System.Xml.Serialization.XmlElementAttribute("UserID", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_UserID As String
    
    ''' <summary>
    ''' The normalizedString data type maps the element's text to a string in which line breaks and
    ''' tabs are not expected.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Name As String
    
    ''' <summary>
    ''' Whether this element is written depends on Obj_TimestampSpecified, since a Date field can
    ''' never be Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Timestamp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Timestamp As Date
    
    ''' <summary>
    ''' Paired by name with Obj_Timestamp: True writes the Timestamp element, and reading XML
    ''' containing it sets this to True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TimestampSpecified As Boolean
    
    ''' <summary>
    ''' A Permission child, omitted while Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Permission", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003", Type:=GetType(Permission)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Permission As Permission
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PartnerID() As String
        Get
            Return Obj_PartnerID
        End Get
        Set
            Obj_PartnerID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property UserID() As String
        Get
            Return Obj_UserID
        End Get
        Set
            Obj_UserID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Name() As String
        Get
            Return Obj_Name
        End Get
        Set
            Obj_Name = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting through this property also sets the Specified flag so the timestamp is serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Timestamp() As Date
        Get
            Return Obj_Timestamp
        End Get
        Set
            Obj_Timestamp = value
            Obj_TimestampSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' UTC view of the stored timestamp; for example a stored 11:00 local value in a UTC+1 zone
    ''' reads back as 10:00.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TimestampUtc() As Date
        Get
            Return Obj_Timestamp.ToUniversalTime
        End Get
        Set
            ' The input is converted to local time before storing, and the value is marked for
            ' output.
            Obj_Timestamp = value.ToLocalTime
            Obj_TimestampSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' First read creates an empty Permission, making the element appear in the output even with no
    ''' level set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Permission() As Permission
        Get
            If (Obj_Permission Is Nothing) Then
                Obj_Permission = New Permission
            End If
            Return Obj_Permission
        End Get
        Set
            Obj_Permission = value
        End Set
    End Property
    
    ''' <summary>
    ''' Sets a current-time default for the timestamp while leaving it unspecified, so it is not
    ''' serialized until a setter runs.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' This also stays in place when deserialized XML has no Timestamp element, as the
        ' constructor runs before fields are filled.
        Me.Obj_Timestamp = Date.Now
    End Sub
End Class

''' <summary>
''' A permission element whose only mapped content is an optional AuthorisationLevel attribute, plus
''' any extra attributes.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.ebics.org/H003", TypeName:="Permission")>  _
<System.SerializableAttribute()>  _
Public Class Permission 
    
    ''' <summary>
    ''' An enumeration-typed attribute; the serializer writes the enumeration member's name and
    ''' parses it back on read.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("AuthorisationLevel", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AuthorisationLevel As AuthorisationLevelType
    
    ''' <summary>
    ''' The attribute is written only while this is True; reading XML that contains the attribute
    ''' sets it to True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AuthorisationLevelSpecified As Boolean
    
    ''' <summary>
    ''' Captures attributes on the element that are not mapped to a field, so they are written back
    ''' on serialization.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public AnyAttr() As System.Xml.XmlAttribute
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AuthorisationLevel() As AuthorisationLevelType
        Get
            Return Obj_AuthorisationLevel
        End Get
        Set
            Obj_AuthorisationLevel = value
            ' Assigning through the property marks the attribute for output, so even the
            ' enumeration's default value is written once set this way.
            Obj_AuthorisationLevelSpecified = true
        End Set
    End Property
End Class
