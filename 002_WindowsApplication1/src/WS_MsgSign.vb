' Maps several XML types of the H003 schema namespace onto .NET classes so that XmlSerializer can
' read and write them: account details for a first order, originator info with a timestamp,
' protocol parameter flags, user permissions and a key-management response header. Each class
' keeps its serialized state in public Obj_ fields that carry the XML mapping attributes.
' Same-named properties marked XmlIgnore wrap those fields for callers, so each value appears only
' once in the XML. Optional Boolean and DateTime values are paired with an Obj_...Specified flag
' that the property setter raises, and the serializer writes the value only while that flag is
' True. Reference-typed children are created lazily by their getters, and Any and AnyAttr arrays
' keep elements or attributes that no field maps, so they survive a read-then-write round trip.
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="FirstOrderInfoAccountInfo", Namespace:="http://www.ebics.org/H003")>  _
Public Class FirstOrderInfoAccountInfo

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(FirstOrderInfoAccountInfoAccountNumber), ElementName:="AccountNumber", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AccountNumberCollection As FirstOrderInfoAccountInfoAccountNumberCollection

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(FirstOrderInfoAccountInfoNationalAccountNumber), ElementName:="NationalAccountNumber", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_NationalAccountNumberCollection As FirstOrderInfoAccountInfoNationalAccountNumberCollection

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(FirstOrderInfoAccountInfoBankCode), ElementName:="BankCode", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_BankCodeCollection As FirstOrderInfoAccountInfoBankCodeCollection

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(FirstOrderInfoAccountInfoNationalBankCode), ElementName:="NationalBankCode", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_NationalBankCodeCollection As FirstOrderInfoAccountInfoNationalBankCodeCollection

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AccountNumberCollection() As FirstOrderInfoAccountInfoAccountNumberCollection

        Get
            ' Lazy creation: a Nothing field is replaced by a new empty collection, and that
            ' collection is kept in the serialized field. Callers can therefore add items without
            ' a null check, and later reads return the same instance.
            If (Me.Obj_AccountNumberCollection Is Nothing) Then
                Me.Obj_AccountNumberCollection = New FirstOrderInfoAccountInfoAccountNumberCollection()
            End If

            ' The instance returned here is the same one the serializer writes, so items added to
            ' it reach the XML without any further assignment.
            Return Me.Obj_AccountNumberCollection
        End Get

        Set(ByVal value As FirstOrderInfoAccountInfoAccountNumberCollection)
            ' Assigning Nothing is allowed. The next Get then creates a fresh empty collection, so
            ' this property never hands back Nothing.
            Me.Obj_AccountNumberCollection = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NationalAccountNumberCollection() As FirstOrderInfoAccountInfoNationalAccountNumberCollection

        Get
            ' Same lazy pattern as AccountNumberCollection: the first read stores a new empty
            ' collection in the serialized field and returns it.
            If (Me.Obj_NationalAccountNumberCollection Is Nothing) Then
                Me.Obj_NationalAccountNumberCollection = New FirstOrderInfoAccountInfoNationalAccountNumberCollection()
            End If

            Return Me.Obj_NationalAccountNumberCollection
        End Get

        Set(ByVal value As FirstOrderInfoAccountInfoNationalAccountNumberCollection)
            ' As with the other collections, setting Nothing only postpones creation until the
            ' next Get.
            Me.Obj_NationalAccountNumberCollection = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property BankCodeCollection() As FirstOrderInfoAccountInfoBankCodeCollection

        Get
            ' The first read creates the bank-code collection and stores it, so later reads and
            ' serialization share one instance.
            If (Me.Obj_BankCodeCollection Is Nothing) Then
                Me.Obj_BankCodeCollection = New FirstOrderInfoAccountInfoBankCodeCollection()
            End If

            Return Me.Obj_BankCodeCollection
        End Get

        Set(ByVal value As FirstOrderInfoAccountInfoBankCodeCollection)
            ' Replacing the collection drops any items held by the previous instance from this
            ' object's output.
            Me.Obj_BankCodeCollection = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NationalBankCodeCollection() As FirstOrderInfoAccountInfoNationalBankCodeCollection

        Get
            ' Same lazy creation as the other three collection properties on this class.
            If (Me.Obj_NationalBankCodeCollection Is Nothing) Then
                Me.Obj_NationalBankCodeCollection = New FirstOrderInfoAccountInfoNationalBankCodeCollection()
            End If

            Return Me.Obj_NationalBankCodeCollection
        End Get

        Set(ByVal value As FirstOrderInfoAccountInfoNationalBankCodeCollection)
            Me.Obj_NationalBankCodeCollection = value
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        ' No field is initialised here. All four collection fields stay Nothing until a getter, a
        ' setter or deserialization assigns them.
        MyBase.New()
    End Sub

End Class


'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="FirstOrderInfoAccountInfoAccountNumber", Namespace:="http://www.ebics.org/H003")>  _
Public Class FirstOrderInfoAccountInfoAccountNumber

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="international", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_international As Boolean

    ''' <summary>
    ''' Companion flag for Obj_international. XmlSerializer writes the international attribute only
    ''' while this is True, and sets it to True when it reads a document that carries the attribute.
    ''' Example: a new instance emits no attribute, but after international = False it emits
    ''' international="false".
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_internationalSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As String

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property international() As Boolean

        Get
            ' Returns False both when the attribute was explicitly false and when it was never
            ' present; check Obj_internationalSpecified to tell these apart.
            Return Me.Obj_international
        End Get

        Set(ByVal value As Boolean)
            Me.Obj_international = value
            ' Raising the flag in the setter is what separates an explicit False from a value that
            ' was never set. Without this line, assigning the property would not make the
            ' attribute appear.
            Me.Obj_internationalSpecified = True
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String

        Get
            ' Obj_Value is mapped with XmlText, so this string is the element's character content,
            ' written beside the international attribute.
            Return Me.Obj_Value
        End Get

        Set(ByVal value As String)
            Me.Obj_Value = value
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        ' Obj_internationalSpecified starts False, so a freshly built account number has no
        ' international attribute until the property is assigned.
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="FirstOrderInfoAccountInfoNationalAccountNumber", Namespace:="http://www.ebics.org/H003")>  _
Public Class FirstOrderInfoAccountInfoNationalAccountNumber

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="format", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_format As String

    '''<remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As String

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property format() As String

        Get
            ' format has no Specified flag because it is a reference type. XmlSerializer leaves
            ' the attribute out while the field is Nothing and writes it otherwise, including when
            ' it holds an empty string.
            Return Me.Obj_format
        End Get

        Set(ByVal value As String)
            Me.Obj_format = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String

        Get
            ' The text content of the element, mapped by XmlText on Obj_Value beside the optional
            ' format attribute.
            Return Me.Obj_Value
        End Get

        Set(ByVal value As String)
            Me.Obj_Value = value
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        ' Both fields start as Nothing, so a new instance has neither a format attribute nor text
        ' content.
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="FirstOrderInfoAccountInfoBankCode", Namespace:="http://www.ebics.org/H003")>  _
Public Class FirstOrderInfoAccountInfoBankCode

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="international", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_international As Boolean

    ''' <summary>
    ''' Same Specified pairing as on the account number type: the international attribute of
    ''' BankCode is emitted only while this flag is True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_internationalSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Prefix", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Prefix As String

    '''<remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As String

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property international() As Boolean

        Get
            Return Me.Obj_international
        End Get

        Set(ByVal value As Boolean)
            Me.Obj_international = value
            ' Any assignment, including False, makes the attribute appear. To drop it again, clear
            ' Obj_internationalSpecified directly, because no setter path resets it.
            Me.Obj_internationalSpecified = True
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Prefix() As String

        Get
            ' Prefix has no Specified flag. A Nothing value leaves the Prefix attribute out
            ' entirely, and any other string is written.
            Return Me.Obj_Prefix
        End Get

        Set(ByVal value As String)
            Me.Obj_Prefix = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String

        Get
            ' Element text, written next to the international and Prefix attributes.
            Return Me.Obj_Value
        End Get

        Set(ByVal value As String)
            Me.Obj_Value = value
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        ' Obj_Prefix and Obj_Value start as Nothing and the flag starts False, so a new instance
        ' carries no attributes and no text.
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="FirstOrderInfoAccountInfoNationalBankCode", Namespace:="http://www.ebics.org/H003")>  _
Public Class FirstOrderInfoAccountInfoNationalBankCode

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="format", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_format As String

    '''<remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Value As String

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property format() As String

        Get
            ' Mirrors the national account number type: format is an optional string attribute,
            ' left out while Nothing.
            Return Me.Obj_format
        End Get

        Set(ByVal value As String)
            Me.Obj_format = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String

        Get
            ' The bank code text itself, carried as element content through XmlText.
            Return Me.Obj_Value
        End Get

        Set(ByVal value As String)
            Me.Obj_Value = value
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        ' Both fields start as Nothing, so a new instance added to its collection serializes as a
        ' NationalBankCode element with no attribute or text.
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVUOriginatorInfoType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HVUOriginatorInfoType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="PartnerID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PartnerID As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="UserID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_UserID As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Name As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Timestamp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Timestamp As System.DateTime

    ''' <summary>
    ''' Timestamp is a value type and can never be Nothing, so this flag alone decides whether the
    ''' Timestamp element is written. The serializer also sets it to True when a parsed document
    ''' contains the element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_TimestampSpecified As Boolean


    '''<remarks/>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PartnerID() As String

        Get
            ' A token-typed element. Its field has IsNullable False, so a Nothing value omits
            ' PartnerID from the output instead of writing a nil element.
            Return Me.Obj_PartnerID
        End Get

        Set(ByVal value As String)
            Me.Obj_PartnerID = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property UserID() As String

        Get
            ' Same omission rule as PartnerID: a Nothing UserID is left out of the written XML.
            Return Me.Obj_UserID
        End Get

        Set(ByVal value As String)
            Me.Obj_UserID = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Name() As String

        Get
            ' Name maps to a normalizedString element. As with the other string fields, Nothing
            ' leaves the element out.
            Return Me.Obj_Name
        End Get

        Set(ByVal value As String)
            Me.Obj_Name = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Timestamp() As System.DateTime

        Get
            Return Me.Obj_Timestamp
        End Get

        Set(ByVal value As System.DateTime)
            Me.Obj_Timestamp = value
            ' Without this flag, the value held since construction would never reach the XML. For
            ' that reason, both routes that set the time, here and in TimestampUtc, raise it.
            Me.Obj_TimestampSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' A UTC view over the same field with no storage of its own, so Timestamp and TimestampUtc
    ''' read and write one shared value. XmlIgnore keeps it from adding a second element.
    ''' </summary>
    <XmlIgnore()> Public Property [TimestampUtc]() As System.DateTime

        Get
            ' Converts the stored value on every read. DateTime.ToUniversalTime treats a Local or
            ' Unspecified Kind as local time. Example: on a machine at UTC+2, a stored 14:00 reads
            ' back as 12:00 UTC.
            Return Me.Obj_Timestamp.ToUniversalTime()
        End Get

        Set(ByVal value As System.DateTime)
            ' The value is stored in local time so that Timestamp keeps its local meaning.
            ' ToLocalTime treats an Unspecified Kind as UTC: passing 12:00 on a UTC+2 machine
            ' stores 14:00 local, and TimestampUtc then returns 12:00.
            Me.Obj_Timestamp = value.ToLocalTime()
            ' Like the Timestamp setter, this raises the flag so the converted value is
            ' serialized.
            Me.Obj_TimestampSpecified = True
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        MyBase.New()
        ' The current local time is preloaded, so a fresh instance reads its creation time rather
        ' than DateTime.MinValue. Obj_TimestampSpecified stays False, however, so this default is
        ' not written until Timestamp or TimestampUtc is assigned.
        Me.Obj_Timestamp = System.DateTime.Now
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HPDProtocolParamsType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HPDProtocolParamsType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(HPDVersionType), ElementName:="Version", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Version As HPDVersionType


    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Recovery), ElementName:="Recovery", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Recovery As Recovery

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PreValidation), ElementName:="PreValidation", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_PreValidation As PreValidation

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(HPDProtocolParamsTypeX509Data), ElementName:="X509Data", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_X509Data As HPDProtocolParamsTypeX509Data

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ClientDataDownload), ElementName:="ClientDataDownload", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ClientDataDownload As ClientDataDownload

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DownloadableOrderData), ElementName:="DownloadableOrderData", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_DownloadableOrderData As DownloadableOrderData

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()

    ''' <summary>
    ''' Each child property of this class creates its object on first read. The serializer writes
    ''' any child that is not Nothing, so merely reading a getter adds that element to the output.
    ''' Example: reading Version on a new instance makes a Version element appear.
    ''' </summary>
    <XmlIgnore()> Public Property [Version]() As HPDVersionType

        Get
            If (Me.Obj_Version Is Nothing) Then
                Me.Obj_Version = New HPDVersionType()
            End If

            Return Me.Obj_Version
        End Get

        Set(ByVal value As HPDVersionType)
            Me.Obj_Version = value
        End Set
    End Property

    ''' <summary>
    ''' Reading Recovery only to inspect supported still creates a Recovery element. To check for
    ''' the element without that side effect, test Obj_Recovery for Nothing.
    ''' </summary>
    <XmlIgnore()> Public Property [Recovery]() As Recovery

        Get
            If (Me.Obj_Recovery Is Nothing) Then
                Me.Obj_Recovery = New Recovery()
            End If

            Return Me.Obj_Recovery
        End Get

        Set(ByVal value As Recovery)
            Me.Obj_Recovery = value
        End Set
    End Property

    ''' <summary>
    ''' Same lazy rule. A PreValidation created here, with supported never assigned, serializes as
    ''' an element with no supported attribute.
    ''' </summary>
    <XmlIgnore()> Public Property [PreValidation]() As PreValidation

        Get
            If (Me.Obj_PreValidation Is Nothing) Then
                Me.Obj_PreValidation = New PreValidation()
            End If

            Return Me.Obj_PreValidation
        End Get

        Set(ByVal value As PreValidation)
            Me.Obj_PreValidation = value
        End Set
    End Property

    ''' <summary>
    ''' The X509Data child uses its own type, which carries a persistent flag in addition to
    ''' supported.
    ''' </summary>
    <XmlIgnore()> Public Property X509Data() As HPDProtocolParamsTypeX509Data

        Get
            If (Me.Obj_X509Data Is Nothing) Then
                Me.Obj_X509Data = New HPDProtocolParamsTypeX509Data()
            End If

            Return Me.Obj_X509Data
        End Get

        Set(ByVal value As HPDProtocolParamsTypeX509Data)
            Me.Obj_X509Data = value
        End Set
    End Property

    ''' <summary>
    ''' Lazy creation as above: once read, a ClientDataDownload element is part of the output.
    ''' </summary>
    <XmlIgnore()> Public Property ClientDataDownload() As ClientDataDownload

        Get
            If (Me.Obj_ClientDataDownload Is Nothing) Then
                Me.Obj_ClientDataDownload = New ClientDataDownload()
            End If

            Return Me.Obj_ClientDataDownload
        End Get

        Set(ByVal value As ClientDataDownload)
            Me.Obj_ClientDataDownload = value
        End Set
    End Property

    ''' <summary>
    ''' Lazy creation as above: once read, a DownloadableOrderData element is part of the output.
    ''' </summary>
    <XmlIgnore()> Public Property [DownloadableOrderData]() As DownloadableOrderData

        Get
            If (Me.Obj_DownloadableOrderData Is Nothing) Then
                Me.Obj_DownloadableOrderData = New DownloadableOrderData()
            End If

            Return Me.Obj_DownloadableOrderData
        End Get

        Set(ByVal value As DownloadableOrderData)
            ' Assigning Nothing removes the element from output until a later Get recreates it.
            Me.Obj_DownloadableOrderData = value
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        ' All six child fields start as Nothing, so a new instance serializes only the children
        ' that were later read, set or deserialized, plus any Any elements.
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="Recovery", Namespace:="http://www.ebics.org/H003")>  _
Public Class Recovery

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="supported", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supported As Boolean
    ''' <summary>
    ''' Flag for the supported attribute. A Recovery created through a lazy getter therefore carries
    ''' no supported attribute until supported is assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supportedSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public AnyAttr As System.Xml.XmlAttribute()

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property supported() As Boolean

        Get
            ' Reads False when the attribute is absent, so consult Obj_supportedSpecified to
            ' distinguish absent from false.
            Return Me.Obj_supported
        End Get

        Set(ByVal value As Boolean)
            Me.Obj_supported = value
            ' Assigning supported, including False, raises the flag so the attribute is written.
            Me.Obj_supportedSpecified = True
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PreValidation", Namespace:="http://www.ebics.org/H003")>  _
Public Class PreValidation

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="supported", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supported As Boolean
    ''' <summary>
    ''' Same pattern as Recovery: supported is emitted only while this flag is True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supportedSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public AnyAttr As System.Xml.XmlAttribute()

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property supported() As Boolean

        Get
            Return Me.Obj_supported
        End Get

        Set(ByVal value As Boolean)
            Me.Obj_supported = value
            ' Without this line, setting supported to True would still leave the attribute out of
            ' the output.
            Me.Obj_supportedSpecified = True
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HPDProtocolParamsTypeX509Data", Namespace:="http://www.ebics.org/H003")>  _
Public Class HPDProtocolParamsTypeX509Data

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="supported", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supported As Boolean
    ''' <summary>
    ''' Each of this type's two Boolean attributes has its own flag, so supported and persistent are
    ''' written independently of each other.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supportedSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public AnyAttr As System.Xml.XmlAttribute()

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="persistent", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_persistent As Boolean
    ''' <summary>
    ''' Controls output of persistent alone; setting supported leaves this flag False. Example:
    ''' assigning only supported = True yields supported="true" with no persistent attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_persistentSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property supported() As Boolean

        Get
            Return Me.Obj_supported
        End Get

        Set(ByVal value As Boolean)
            Me.Obj_supported = value
            Me.Obj_supportedSpecified = True
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property persistent() As Boolean

        Get
            Return Me.Obj_persistent
        End Get

        Set(ByVal value As Boolean)
            Me.Obj_persistent = value
            ' Marks persistent for output, whatever value was assigned.
            Me.Obj_persistentSpecified = True
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        ' Both flags start False, so a new instance writes neither attribute.
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ClientDataDownload", Namespace:="http://www.ebics.org/H003")>  _
Public Class ClientDataDownload

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="supported", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supported As Boolean
    ''' <summary>
    ''' Flag for supported on ClientDataDownload. The serializer writes the attribute only while
    ''' this is True, and sets it when the attribute is read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supportedSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public AnyAttr As System.Xml.XmlAttribute()

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property supported() As Boolean

        Get
            Return Me.Obj_supported
        End Get

        Set(ByVal value As Boolean)
            Me.Obj_supported = value
            ' Raising the flag is what makes an assigned False visible in the XML.
            Me.Obj_supportedSpecified = True
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DownloadableOrderData", Namespace:="http://www.ebics.org/H003")>  _
Public Class DownloadableOrderData

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="supported", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supported As Boolean
    ''' <summary>
    ''' Same Specified rule for DownloadableOrderData: no supported attribute is written until this
    ''' is True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_supportedSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public AnyAttr As System.Xml.XmlAttribute()

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property supported() As Boolean

        Get
            Return Me.Obj_supported
        End Get

        Set(ByVal value As Boolean)
            Me.Obj_supported = value
            ' Assigning supported, including False, makes the attribute appear in the output.
            Me.Obj_supportedSpecified = True
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="UserPermissionType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class UserPermissionType

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="AuthorisationLevel", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AuthorisationLevel As AuthorisationLevelType
    ''' <summary>
    ''' Companion flag for the AuthorisationLevel attribute. It is written only while this is True,
    ''' and the serializer sets it when the attribute is read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AuthorisationLevelSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
    Public AnyAttr As System.Xml.XmlAttribute()

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="OrderTypes", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderTypes As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="AccountID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AccountID As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountType), ElementName:="MaxAmount", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_MaxAmount As AmountType

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()

    '''<remarks/>
    <XmlIgnore()> Public Property AuthorisationLevel() As AuthorisationLevelType

        Get
            Return Me.Obj_AuthorisationLevel
        End Get

        Set(ByVal value As AuthorisationLevelType)
            Me.Obj_AuthorisationLevel = value
            ' Setting the level raises the flag, so even the type's default value is written once
            ' assigned.
            Me.Obj_AuthorisationLevelSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()> Public Property OrderTypes() As String

        Get
            ' Nothing omits the OrderTypes element, since IsNullable is False on its field.
            Return Me.Obj_OrderTypes
        End Get

        Set(ByVal value As String)
            Me.Obj_OrderTypes = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()> Public Property AccountID() As String

        Get
            ' AccountID is a token element. A Nothing value omits it, and its presence does not
            ' depend on MaxAmount.
            Return Me.Obj_AccountID
        End Get

        Set(ByVal value As String)
            Me.Obj_AccountID = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()> Public Property [MaxAmount]() As AmountType

        Get
            ' MaxAmount follows the lazy pattern. Reading it on a permission that has no limit
            ' therefore adds a MaxAmount element on the next serialization.
            If (Me.Obj_MaxAmount Is Nothing) Then
                Me.Obj_MaxAmount = New AmountType()
            End If

            Return Me.Obj_MaxAmount
        End Get

        Set(ByVal value As AmountType)
            ' Assign Nothing to remove the MaxAmount element again; the next Get would recreate
            ' it.
            Me.Obj_MaxAmount = value
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        ' The flag starts False and every reference field starts as Nothing, so a new permission
        ' serializes with no attribute and no child elements.
        MyBase.New()
    End Sub

End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="KeyMgmntResponseMutableHeaderType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class KeyMgmntResponseMutableHeaderType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="ReturnCode", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H003"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ReturnCode As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="ReportText", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H003"),  _
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ReportText As String

    '''<remarks/>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()

    '''<remarks/>
    <XmlIgnore()> Public Property ReturnCode() As String

        Get
            ' The return code is carried as a token-typed string and is not interpreted by this
            ' class. Nothing leaves it out when the header is written.
            Return Me.Obj_ReturnCode
        End Get

        Set(ByVal value As String)
            Me.Obj_ReturnCode = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()> Public Property ReportText() As String

        Get
            ' ReportText is normalizedString text, and this class does no checking or trimming of
            ' it.
            Return Me.Obj_ReportText
        End Get

        Set(ByVal value As String)
            Me.Obj_ReportText = value
        End Set
    End Property

    '''<remarks/>
    Public Sub New()
        ' Fields start as Nothing. After deserialization they hold whatever the document supplied,
        ' and child elements that no field maps are collected in Any.
        MyBase.New()
    End Sub

End Class
