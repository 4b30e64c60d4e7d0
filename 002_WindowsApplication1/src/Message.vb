''' <summary>
''' Declares classes that System.Xml.Serialization.XmlSerializer reads and writes for order details,
''' order parameters, accounts, amounts, URLs and certificate issuer data, in the H003 and
''' XML-signature namespaces. Each class keeps its wire data in public Obj_-prefixed fields that
''' carry the element, attribute or text mappings. Same-named properties marked XmlIgnore wrap those
''' fields for application code, so each value is serialized once, through its field. Optional
''' value-type members pair a field with an Obj_…Specified flag that the serializer finds by naming
''' convention; the property setters raise that flag, but writing the field directly does not. Many
''' getters for reference-typed children and collections create an empty instance on first read, and
''' XmlAnyElement arrays carry unmatched child elements through a read and a later write.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="URL", [Namespace]:="http://www.ebics.org/H003")> _
Public Class URL

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("valid_from", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="dateTime", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_valid_from As Date
    ''' <summary>
    ''' Runs for every instance, including those the serializer creates while reading a document,
    ''' because XmlSerializer builds objects through a public parameterless constructor.
    ''' </summary>
    Public Sub New()

        MyBase.New()
        ' Seeds the timestamp with the local clock but leaves Obj_valid_fromSpecified False, so a
        ' new instance writes no valid_from attribute until the property setter runs or the flag
        ' is set by hand. When a document is read and the attribute is present, the read value
        ' replaces this seed.
        Obj_valid_from = Date.Now
    End Sub
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_valid_fromSpecified As Boolean

    ''' <remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="anyURI"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property valid_from() As Date
        Get
            ' Returns the stored value even when Obj_valid_fromSpecified is False, so a caller may
            ' get the constructor's seed time rather than a value taken from XML.
            Return Obj_valid_from
        End Get
        Set(ByVal value As Date)
            Obj_valid_from = value
            ' Raising the flag is what makes the serializer emit the valid_from attribute;
            ' assigning Obj_valid_from directly leaves the flag as it was and can drop the
            ' attribute from the output.
            Obj_valid_fromSpecified = True
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property valid_fromUtc() As Date
        Get
            ' Converts on every read and leaves the stored field unchanged. A value of Local or
            ' Unspecified kind has the machine's offset removed; for example, 11:00 local on a
            ' UTC+1 machine reads back as 10:00 UTC.
            Return Obj_valid_from.ToUniversalTime
        End Get
        Set(ByVal value As Date)
            ' Stores local time, so valid_from and valid_fromUtc describe the same instant in two
            ' zones. A UTC input of 10:00 becomes 11:00 on a UTC+1 machine, an Unspecified input
            ' is treated as UTC, and a Local input is kept as it is.
            Obj_valid_from = value.ToLocalTime
            ' Like the valid_from setter, this marks the attribute for output, so the UTC setter
            ' and the local setter give the same serialized result.
            Obj_valid_fromSpecified = True
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            ' Value is the element's text content, declared as anyURI for the schema, not an
            ' attribute; no URI syntax check happens in this class.
            Return Obj_Value
        End Get
        Set(ByVal value As String)
            ' Stores the string unchanged. Nothing here leaves the element with no text.
            Obj_Value = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="StaticHeaderOrderDetailsType", [Namespace]:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class StaticHeaderOrderDetailsType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderType", GetType(OrderTType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderType As OrderTType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderID As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderAttribute", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderAttribute As OrderAttributeType

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderAttributeSpecified As Boolean

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderParams", GetType(OrderParams), IsNullable:=False, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderParams As OrderParams

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("FULOrderParams", [Namespace]:="http://www.ebics.org/H003")> _
    Public Obj_FULOrderParams As FULOrderParams
    ''' <summary>
    ''' This field and the two after it, like Obj_FULOrderParams above, set no IsNullable or Form,
    ''' so the serializer's defaults apply and a Nothing field is left out of the output. That lets
    ''' callers fill only the parameter block that fits the order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FDLOrderParams", [Namespace]:="http://www.ebics.org/H003")> _
    Public Obj_FDLOrderParams As FDLOrderParamsType
    ''' <summary>
    ''' Written under the element name GenericOrderParams, and only when the field is not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("GenericOrderParams", [Namespace]:="http://www.ebics.org/H003")> _
    Public Obj_GenericOrderParams As GenericOrderParams
    ''' <summary>
    ''' Written under the element name StandardOrderParams, and only when the field is not Nothing.
    ''' None of these parameter fields checks whether another one is also set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("StandardOrderParams", [Namespace]:="http://www.ebics.org/H003")> _
    Public Obj_StandardOrderParams As StandardOrderParams

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderType() As OrderTType
        Get
            ' Pass-through accessor. Because IsNullable is False, a Nothing value omits the
            ' OrderType element instead of writing a nil marker.
            Return Obj_OrderType
        End Get
        Set(ByVal value As OrderTType)
            Obj_OrderType = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderID() As String
        Get
            ' Returns whatever was last set or read from XML. The schema types this value as
            ' token, but it is held as a plain String.
            Return Obj_OrderID
        End Get
        Set(ByVal value As String)
            Obj_OrderID = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderAttribute() As OrderAttributeType
        Get
            ' Returns the field's value whether or not it was ever set, so an unset attribute
            ' reads as its type's default value.
            Return Obj_OrderAttribute
        End Get
        Set(ByVal value As OrderAttributeType)
            Obj_OrderAttribute = value
            ' Raises Obj_OrderAttributeSpecified, which the serializer checks before writing the
            ' OrderAttribute element. A freshly built object therefore omits the element even
            ' though the field holds a default value.
            Obj_OrderAttributeSpecified = True
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderParams() As OrderParams
        Get
            ' Unlike the four parameter properties below it, this getter creates nothing, so it
            ' can return Nothing and callers must check for it.
            Return Obj_OrderParams
        End Get
        Set(ByVal value As OrderParams)
            Obj_OrderParams = value
        End Set
    End Property

    ''' <summary>
    ''' The getters of this property and the next three create an empty parameter object on first
    ''' read. The serializer writes any field that is not Nothing, so merely reading one of them
    ''' adds that element to the next serialized output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property FULOrderParams() As FULOrderParamsType
        Get
            ' Creating the object on demand lets callers assign nested members straight through
            ' this property without allocating the object first.
            If Obj_FULOrderParams Is Nothing Then
                Obj_FULOrderParams = New FULOrderParams
            End If
            Return Obj_FULOrderParams
        End Get
        Set(ByVal value As FULOrderParamsType)
            ' Assigning Nothing removes the element from later output again, but the next read of
            ' the getter recreates an empty one.
            Obj_FULOrderParams = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property FDLOrderParams() As FDLOrderParamsType
        Get
            ' Same on-demand creation as FULOrderParams: the first read allocates the object and
            ' every later read returns that same instance.
            If Obj_FDLOrderParams Is Nothing Then
                Obj_FDLOrderParams = New FDLOrderParamsType
            End If
            Return Obj_FDLOrderParams
        End Get
        Set(ByVal value As FDLOrderParamsType)
            ' Replaces the held instance. Assigning Nothing omits the FDLOrderParams element until
            ' the getter runs again.
            Obj_FDLOrderParams = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property GenericOrderParams() As GenericOrderParams
        Get
            ' Creates a GenericOrderParams on first read, with the same side effect: from then on
            ' the element appears in serialized output.
            If Obj_GenericOrderParams Is Nothing Then
                Obj_GenericOrderParams = New GenericOrderParams
            End If
            Return Obj_GenericOrderParams
        End Get
        Set(ByVal value As GenericOrderParams)
            ' Setting Nothing clears the element; references obtained earlier from the getter then
            ' no longer feed the output.
            Obj_GenericOrderParams = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property StandardOrderParams() As StandardOrderParams
        Get
            ' Creates a StandardOrderParams on first read and returns the cached instance after
            ' that.
            If Obj_StandardOrderParams Is Nothing Then
                Obj_StandardOrderParams = New StandardOrderParams
            End If
            Return Obj_StandardOrderParams
        End Get
        Set(ByVal value As StandardOrderParams)
            ' Replaces or clears the held StandardOrderParams, which decides whether the element
            ' is written at all.
            Obj_StandardOrderParams = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrderType", [Namespace]:="http://www.ebics.org/H003")> _
Public Class OrderType

    ''' <remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            ' The order type code is carried as the element's text content and nothing else: the
            ' class has no attributes and no child elements.
            Return Obj_Value
        End Get
        Set(ByVal value As String)
            ' Stores the string unchanged. No length, casing or content check happens here.
            Obj_Value = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVUOrderDetailsType", [Namespace]:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HVUOrderDetailsType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderType", GetType(OrderTType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderType As OrderTType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderID As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderDataSize", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="positiveInteger", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderDataSize As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("SigningInfo", GetType(HVUSigningInfoType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SigningInfo As HVUSigningInfoType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("SignerInfo", GetType(SignerInfoType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SignerInfoCollection As SignerInfoTypeCollection

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OriginatorInfo", GetType(HVUOriginatorInfoType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OriginatorInfo As HVUOriginatorInfoType

    ''' <summary>
    ''' On reading, collects any child elements not matched by the fields above, and writes them
    ''' back on serialization, so unrecognized extensions survive a read, modify and write cycle. It
    ''' stays Nothing when a document has no such elements.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderType() As OrderTType
        Get
            ' Pass-through with no on-demand creation, so a Nothing value omits the OrderType
            ' element.
            Return Obj_OrderType
        End Get
        Set(ByVal value As OrderTType)
            Obj_OrderType = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderID() As String
        Get
            ' Returns the string last set or read; it is not trimmed or otherwise changed here.
            Return Obj_OrderID
        End Get
        Set(ByVal value As String)
            Obj_OrderID = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderDataSize() As String
        Get
            ' Held as a String to match the positiveInteger mapping, so a size of 2048 is set as
            ' the text "2048". Nothing here checks that the text is numeric or positive.
            Return Obj_OrderDataSize
        End Get
        Set(ByVal value As String)
            ' Stores the text unchanged. An empty string would still be written as an element,
            ' whereas Nothing omits it.
            Obj_OrderDataSize = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SigningInfo() As HVUSigningInfoType
        Get
            ' Creates an empty signing-info object on first read, which also makes the SigningInfo
            ' element appear in the next output.
            If Obj_SigningInfo Is Nothing Then
                Obj_SigningInfo = New HVUSigningInfoType
            End If
            Return Obj_SigningInfo
        End Get
        Set(ByVal value As HVUSigningInfoType)
            ' Replaces the held object; assigning Nothing drops the SigningInfo element from
            ' output.
            Obj_SigningInfo = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SignerInfoCollection() As SignerInfoTypeCollection
        Get
            ' Returns an empty collection on first read, so callers can add signers without a null
            ' check. Each item is written as its own repeated SignerInfo element, so an empty
            ' collection adds nothing to the output.
            If Obj_SignerInfoCollection Is Nothing Then
                Obj_SignerInfoCollection = New SignerInfoTypeCollection
            End If
            Return Obj_SignerInfoCollection
        End Get
        Set(ByVal value As SignerInfoTypeCollection)
            ' Replaces the whole collection rather than merging into it; items held in the
            ' previous collection are no longer serialized.
            Obj_SignerInfoCollection = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OriginatorInfo() As HVUOriginatorInfoType
        Get
            ' Same on-demand creation as SigningInfo: the first read allocates the originator
            ' object and fixes the element in the output.
            If Obj_OriginatorInfo Is Nothing Then
                Obj_OriginatorInfo = New HVUOriginatorInfoType
            End If
            Return Obj_OriginatorInfo
        End Get
        Set(ByVal value As HVUOriginatorInfoType)
            ' Assigning Nothing removes OriginatorInfo from output until the getter next runs.
            Obj_OriginatorInfo = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="X509IssuerSerialType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class X509IssuerSerialType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("X509IssuerName", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_X509IssuerName As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("X509SerialNumber", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_X509SerialNumber As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property X509IssuerName() As String
        Get
            ' Both elements of this class are qualified in the XML-signature namespace rather than
            ' H003; the issuer name is free text returned unchanged.
            Return Obj_X509IssuerName
        End Get
        Set(ByVal value As String)
            Obj_X509IssuerName = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property X509SerialNumber() As String
        Get
            ' The serial number has the schema integer type but is held as a String, so a serial
            ' longer than any built-in integer, such as a 20-byte certificate serial in decimal,
            ' keeps every digit.
            Return Obj_X509SerialNumber
        End Get
        Set(ByVal value As String)
            ' Stores the text unchanged. No check is made that it contains only digits.
            Obj_X509SerialNumber = value
        End Set
    End Property

End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVZOrderParamsType", [Namespace]:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HVZOrderParamsType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderTypes", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderTypes As String

    ''' <summary>
    ''' Keeps child elements that the OrderTypes field does not match, so they are written back
    ''' unchanged on the next serialization.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderTypes() As String
        Get
            ' A single OrderTypes element holding one String; this class does not split or parse
            ' its content.
            Return Obj_OrderTypes
        End Get
        Set(ByVal value As String)
            ' Stores the string as given. Nothing omits the element because IsNullable is False.
            Obj_OrderTypes = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVEOrderParamsType", [Namespace]:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HVEOrderParamsType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("PartnerID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_PartnerID As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderType", GetType(OrderTType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderType As OrderTType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderID As String

    ''' <summary>
    ''' Catches unmatched child elements when reading and writes them back on serialization; it is
    ''' Nothing when none were present.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PartnerID() As String
        Get
            ' PartnerID has the token type in the schema and is held as a plain String returned
            ' unchanged.
            Return Obj_PartnerID
        End Get
        Set(ByVal value As String)
            Obj_PartnerID = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderType() As OrderTType
        Get
            ' Pass-through accessor; the order type element is omitted when this is Nothing.
            Return Obj_OrderType
        End Get
        Set(ByVal value As OrderTType)
            Obj_OrderType = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderID() As String
        Get
            ' Returns the order ID string last set or read, with no on-demand creation.
            Return Obj_OrderID
        End Get
        Set(ByVal value As String)
            Obj_OrderID = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountType", [Namespace]:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AccountType

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Currency As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("Description", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Description As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(AccountTypeAccountNumber), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_AccountNumberCollection As AccountTypeAccountNumberCollection

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(AccountTypeNationalAccountNumber), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_NationalAccountNumberCollection As AccountTypeNationalAccountNumberCollection

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(AccountTypeBankCode), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_BankCodeCollection As AccountTypeBankCodeCollection

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(AccountTypeNationalBankCode), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_NationalBankCodeCollection As AccountTypeNationalBankCodeCollection

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("AccountHolder", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="normalizedString", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_AccountHolder As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Currency() As String
        Get
            ' Currency and Description are unqualified attributes, so they are written without a
            ' namespace prefix, and a Nothing value omits the attribute.
            Return Obj_Currency
        End Get
        Set(ByVal value As String)
            Obj_Currency = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Description() As String
        Get
            ' Description is typed normalizedString in the schema but is held as a plain String.
            Return Obj_Description
        End Get
        Set(ByVal value As String)
            Obj_Description = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AccountNumberCollection() As AccountTypeAccountNumberCollection
        Get
            ' Each collection getter returns an empty collection on first access. Items are
            ' written as repeated sibling elements, so an empty collection adds nothing to the
            ' output.
            If Obj_AccountNumberCollection Is Nothing Then
                Obj_AccountNumberCollection = New AccountTypeAccountNumberCollection
            End If
            Return Obj_AccountNumberCollection
        End Get
        Set(ByVal value As AccountTypeAccountNumberCollection)
            ' Replaces the collection as a whole; setting Nothing makes the next read allocate a
            ' new empty collection.
            Obj_AccountNumberCollection = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NationalAccountNumberCollection() As AccountTypeNationalAccountNumberCollection
        Get
            ' Same on-demand pattern for national account numbers. This collection and the others
            ' in the class are independent, and none is required to have items.
            If Obj_NationalAccountNumberCollection Is Nothing Then
                Obj_NationalAccountNumberCollection = New AccountTypeNationalAccountNumberCollection
            End If
            Return Obj_NationalAccountNumberCollection
        End Get
        Set(ByVal value As AccountTypeNationalAccountNumberCollection)
            Obj_NationalAccountNumberCollection = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property BankCodeCollection() As AccountTypeBankCodeCollection
        Get
            ' Returns an empty BankCode collection on first access; each item serializes as one
            ' BankCode element.
            If Obj_BankCodeCollection Is Nothing Then
                Obj_BankCodeCollection = New AccountTypeBankCodeCollection
            End If
            Return Obj_BankCodeCollection
        End Get
        Set(ByVal value As AccountTypeBankCodeCollection)
            Obj_BankCodeCollection = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NationalBankCodeCollection() As AccountTypeNationalBankCodeCollection
        Get
            ' Same on-demand pattern for national bank codes. Items keep their own format
            ' attribute and text.
            If Obj_NationalBankCodeCollection Is Nothing Then
                Obj_NationalBankCodeCollection = New AccountTypeNationalBankCodeCollection
            End If
            Return Obj_NationalBankCodeCollection
        End Get
        Set(ByVal value As AccountTypeNationalBankCodeCollection)
            Obj_NationalBankCodeCollection = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AccountHolder() As String
        Get
            ' Plain text element. Nothing omits AccountHolder, while an empty string writes an
            ' empty element.
            Return Obj_AccountHolder
        End Get
        Set(ByVal value As String)
            Obj_AccountHolder = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountTypeAccountNumber", [Namespace]:="http://www.ebics.org/H003")> _
Public Class AccountTypeAccountNumber

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("international", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_international As Boolean

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_internationalSpecified As Boolean

    ''' <remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property international() As Boolean
        Get
            ' Returns False both when the attribute was never set and when it was set to False;
            ' only Obj_internationalSpecified tells the two apart.
            Return Obj_international
        End Get
        Set(ByVal value As Boolean)
            Obj_international = value
            ' Setting through the property writes even an explicit False, so a reader of the
            ' output can tell "not given" from "false".
            Obj_internationalSpecified = True
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            ' The account number itself is the element's text content; the international attribute
            ' only qualifies it.
            Return Obj_Value
        End Get
        Set(ByVal value As String)
            Obj_Value = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountTypeNationalAccountNumber", [Namespace]:="http://www.ebics.org/H003")> _
Public Class AccountTypeNationalAccountNumber

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("format", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_format As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property format() As String
        Get
            ' The format attribute is a token held as a String. A Nothing value leaves the
            ' attribute out.
            Return Obj_format
        End Get
        Set(ByVal value As String)
            Obj_format = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            ' The national account number is carried as text content next to the optional format
            ' attribute.
            Return Obj_Value
        End Get
        Set(ByVal value As String)
            Obj_Value = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountTypeBankCode", [Namespace]:="http://www.ebics.org/H003")> _
Public Class AccountTypeBankCode

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("international", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_international As Boolean

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_internationalSpecified As Boolean

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("Prefix", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Prefix As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property international() As Boolean
        Get
            ' Reads False when unset, as in AccountTypeAccountNumber; check
            ' Obj_internationalSpecified to learn whether the value came from the property or from
            ' XML.
            Return Obj_international
        End Get
        Set(ByVal value As Boolean)
            Obj_international = value
            ' Marks the international attribute for output, so assigning either True or False
            ' makes it appear.
            Obj_internationalSpecified = True
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prefix() As String
        Get
            ' Prefix is an optional unqualified token attribute; Nothing omits it.
            Return Obj_Prefix
        End Get
        Set(ByVal value As String)
            Obj_Prefix = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            ' The bank code is the element's text; Prefix and international are attributes on the
            ' same element.
            Return Obj_Value
        End Get
        Set(ByVal value As String)
            Obj_Value = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountTypeNationalBankCode", [Namespace]:="http://www.ebics.org/H003")> _
Public Class AccountTypeNationalBankCode

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("format", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_format As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property format() As String
        Get
            ' Held as a String and written as an unqualified attribute only when not Nothing.
            Return Obj_format
        End Get
        Set(ByVal value As String)
            Obj_format = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            ' The national bank code text; it is not checked against the format attribute.
            Return Obj_Value
        End Get
        Set(ByVal value As String)
            Obj_Value = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVDOrderParamsType", [Namespace]:="http://www.ebics.org/H003"), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HVDOrderParamsType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("PartnerID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_PartnerID As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderType", GetType(OrderTType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderType As OrderTType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderID As String

    ''' <summary>
    ''' Preserves child elements that the three fields above do not match, so they survive a read
    ''' and a later write.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PartnerID() As String
        Get
            ' Returns the partner ID string last set or read, unchanged.
            Return Obj_PartnerID
        End Get
        Set(ByVal value As String)
            Obj_PartnerID = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderType() As OrderTType
        Get
            ' Pass-through accessor with no on-demand creation; Nothing omits the element.
            Return Obj_OrderType
        End Get
        Set(ByVal value As OrderTType)
            Obj_OrderType = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderID() As String
        Get
            ' Returns the order ID string; IsNullable False means Nothing omits the element.
            Return Obj_OrderID
        End Get
        Set(ByVal value As String)
            Obj_OrderID = value
        End Set
    End Property
End Class

''' <remarks/>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AmountType", [Namespace]:="http://www.ebics.org/H003"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AmountType

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Currency As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="decimal"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As Decimal

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_ValueSpecified As Boolean

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Currency() As String
        Get
            ' Currency is an unqualified token attribute on the amount element; Nothing leaves it
            ' out.
            Return Obj_Currency
        End Get
        Set(ByVal value As String)
            Obj_Currency = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As Decimal
        Get
            ' Returns the stored decimal even if it was never set, in which case it is 0 and
            ' Obj_ValueSpecified stays False.
            Return Obj_Value
        End Get
        Set(ByVal value As Decimal)
            Obj_Value = value
            ' Raises the flag on every assignment, so setting Value to 0 still records an explicit
            ' zero amount that differs from one never given.
            Obj_ValueSpecified = True
        End Set
    End Property
End Class
