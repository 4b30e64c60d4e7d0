' Maps elements of the urn:swift:sag:xsd:fta.param.1.0 XML namespace onto two classes for
' XmlSerializer: a signature made of an algorithm and a value, and a set of per-transfer
' overrides. Each element is held in a public double-underscore field that carries the XmlElement
' mapping. The matching public property is marked XmlIgnore and only forwards to that field, so
' the serializer reads and writes the fields alone. Several members have a companion Specified
' Boolean that decides whether their element is written, and the property setters raise it. The
' object-valued members are instead created on the first read of their property.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel



Namespace SwiftNet

    ''' <summary>
    ''' Every field below maps to a qualified element in the fta.param namespace. Because IsNullable
    ''' is False, a field left as Nothing is left out of the output instead of being written with
    ''' xsi:nil.
    ''' </summary>
    <Serializable()> _
    <System.Xml.Serialization.XmlType(TypeName:="Signature_Type", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class Signature_Type
        ''' <summary>
        ''' EditorBrowsable Advanced hides this raw field from the default IntelliSense list, so
        ''' callers normally use the Algorithm property instead.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="Algorithm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __Algorithm As Algorithm_Type

        <XmlIgnore()> Public Property Algorithm As Algorithm_Type
            Get
                Return __Algorithm
            End Get
            Set(value As Algorithm_Type)
                ' Assigning through the property is what makes the element appear in the output,
                ' because of the flag set on the next line.
                __Algorithm = value
                ' Assigning __Algorithm directly leaves this flag unchanged, so a value stored
                ' that way is not serialized unless the flag is also set.
                __AlgorithmSpecified = True
            End Set
        End Property


        ''' <summary>
        ''' XmlSerializer pairs a Boolean named after a member plus "Specified" with that member.
        ''' While it is False the Algorithm element is skipped on write, and on read the serializer
        ''' sets it True when the element is present. It starts False, so a Signature_Type whose
        ''' Algorithm was never assigned is written without that element.
        ''' </summary>
        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __AlgorithmSpecified As Boolean
        ''' <summary>
        ''' Value has no Specified companion. Nothing omits the element, while an empty string still
        ''' writes an empty Value element. DataType "string" maps it to xs:string.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="Value", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __Value As String

        ''' <summary>
        ''' Plain pass-through with no flag to keep in step. Reading and writing the property is the
        ''' same as using __Value.
        ''' </summary>
        <XmlIgnore()> Public Property Value As String
            Get
                Return __Value
            End Get
            Set(value As String)
                __Value = value
            End Set
        End Property

    End Class


    '''<summary>
    '''     <para>Contiene gli overrides relativi ad un trasferimento.</para>
    '''</summary>
    <Serializable()> <System.Xml.Serialization.XmlType(TypeName:="Overrides_Type", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> Public Class Overrides_Type
        ''' <summary>
        ''' Each element of Overrides_Type is optional on output. String fields are written only
        ''' when not Nothing, flagged fields only when their Specified flag is True, and object
        ''' fields only when not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="Responder", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __Responder As String

        <XmlIgnore()> Public Property Responder As String
            Get
                Return __Responder
            End Get
            Set(value As String)
                __Responder = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other string members, Service is stored exactly as given. This class checks no
        ''' format, length or allowed value.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="Service", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __Service As String

        <XmlIgnore()> Public Property Service As String
            Get
                Return __Service
            End Get
            Set(value As String)
                __Service = value
            End Set
        End Property

        ''' <summary>
        ''' RequestType has no flag. Clearing it means assigning Nothing, not an empty string, which
        ''' would still emit an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="RequestType", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __RequestType As String

        <XmlIgnore()> Public Property RequestType As String
            Get
                Return __RequestType
            End Get
            Set(value As String)
                __RequestType = value
            End Set
        End Property

        ''' <summary>
        ''' TransferDescription and TransferInfo are independent strings. Either one may be present
        ''' without the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="TransferDescription", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferDescription As String

        <XmlIgnore()> Public Property TransferDescription As String
            Get
                Return __TransferDescription
            End Get
            Set(value As String)
                __TransferDescription = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElement(ElementName:="TransferInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferInfo As String

        <XmlIgnore()> Public Property TransferInfo As String
            Get
                Return __TransferInfo
            End Get
            Set(value As String)
                __TransferInfo = value
            End Set
        End Property

        ''' <summary>
        ''' FileDescription and FileInfo follow the same Nothing-means-absent rule as the transfer
        ''' pair above.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="FileDescription", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __FileDescription As String

        <XmlIgnore()> Public Property FileDescription As String
            Get
                Return __FileDescription
            End Get
            Set(value As String)
                __FileDescription = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElement(ElementName:="FileInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __FileInfo As String

        <XmlIgnore()> Public Property FileInfo As String
            Get
                Return __FileInfo
            End Get
            Set(value As String)
                __FileInfo = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElement(ElementName:="NonRepudiation", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __NonRepudiation As TBoolean

        ''' <summary>
        ''' Any assignment through this property marks the element as specified, even of the type's
        ''' default value. For example, setting it to the value a new object already holds still
        ''' makes a NonRepudiation element appear in the output.
        ''' </summary>
        <XmlIgnore()> Public Property NonRepudiation As TBoolean
            Get
                Return __NonRepudiation
            End Get
            Set(value As TBoolean)
                __NonRepudiation = value
                __NonRepudiationSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' To drop NonRepudiation from the output after it was set, reset this flag to False. The
        ''' stored value is kept but no longer written.
        ''' </summary>
        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __NonRepudiationSpecified As Boolean
        <System.Xml.Serialization.XmlElement(ElementName:="Sign", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __Sign As TBoolean

        ''' <summary>
        ''' Sign uses the same field, flag and setter pattern as NonRepudiation.
        ''' </summary>
        <XmlIgnore()> Public Property Sign As TBoolean
            Get
                Return __Sign
            End Get
            Set(value As TBoolean)
                __Sign = value
                __SignSpecified = True
            End Set
        End Property

        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __SignSpecified As Boolean
        <System.Xml.Serialization.XmlElement(ElementName:="AckIndicator", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckIndicator As TBoolean

        ''' <summary>
        ''' AckIndicator is flagged independently of AckResponder and AckRequestType, which are
        ''' plain strings written whenever they are not Nothing.
        ''' </summary>
        <XmlIgnore()> Public Property AckIndicator As TBoolean
            Get
                Return __AckIndicator
            End Get
            Set(value As TBoolean)
                __AckIndicator = value
                __AckIndicatorSpecified = True
            End Set
        End Property

        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckIndicatorSpecified As Boolean
        <System.Xml.Serialization.XmlElement(ElementName:="AckResponder", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckResponder As String

        <XmlIgnore()> Public Property AckResponder As String
            Get
                Return __AckResponder
            End Get
            Set(value As String)
                __AckResponder = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElement(ElementName:="AckRequestType", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckRequestType As String

        <XmlIgnore()> Public Property AckRequestType As String
            Get
                Return __AckRequestType
            End Get
            Set(value As String)
                __AckRequestType = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElement(ElementName:="Priority", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __Priority As PriorityCode

        ''' <summary>
        ''' A Priority read back from a deserialized object is meaningful only if
        ''' __PrioritySpecified is True. Otherwise the field still holds its type's default.
        ''' </summary>
        <XmlIgnore()> Public Property Priority As PriorityCode
            Get
                Return __Priority
            End Get
            Set(value As PriorityCode)
                __Priority = value
                __PrioritySpecified = True
            End Set
        End Property

        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __PrioritySpecified As Boolean
        <System.Xml.Serialization.XmlElement(ElementName:="CopyIndicator", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __CopyIndicator As ThreeWayBoolean

        ''' <summary>
        ''' CopyIndicator and AuthNotifInd share the ThreeWayBoolean type, but each has its own
        ''' Specified flag.
        ''' </summary>
        <XmlIgnore()> Public Property CopyIndicator As ThreeWayBoolean
            Get
                Return __CopyIndicator
            End Get
            Set(value As ThreeWayBoolean)
                __CopyIndicator = value
                __CopyIndicatorSpecified = True
            End Set
        End Property

        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __CopyIndicatorSpecified As Boolean
        <System.Xml.Serialization.XmlElement(ElementName:="AuthNotifInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __AuthNotifInd As ThreeWayBoolean

        <XmlIgnore()> Public Property AuthNotifInd As ThreeWayBoolean
            Get
                Return __AuthNotifInd
            End Get
            Set(value As ThreeWayBoolean)
                __AuthNotifInd = value
                __AuthNotifIndSpecified = True
            End Set
        End Property

        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __AuthNotifIndSpecified As Boolean
        ''' <summary>
        ''' GetType(Any) in the attribute names the type the serializer uses for this element.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(GetType(Any), ElementName:="E2EControl", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __E2EControl As Any

        <XmlIgnore()> Public Property E2EControl As Any
            Get
                ' The getter never returns Nothing. Reading it on an object whose field is Nothing
                ' stores a new empty Any, so from then on an E2EControl element is serialized even
                ' if nothing was put into it.
                If __E2EControl Is Nothing Then
                    __E2EControl = New Any()
                End If
                Return __E2EControl
            End Get
            Set(value As Any)
                ' Assigning Nothing here removes the element from the output again, but the next
                ' read of the property recreates an empty instance.
                __E2EControl = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElement(ElementName:="SystemMessage", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __SystemMessage As TBoolean

        ''' <summary>
        ''' SystemMessage follows the flagged pattern. Setting it raises __SystemMessageSpecified.
        ''' </summary>
        <XmlIgnore()> Public Property SystemMessage As TBoolean
            Get
                Return __SystemMessage
            End Get
            Set(value As TBoolean)
                __SystemMessage = value
                __SystemMessageSpecified = True
            End Set
        End Property

        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __SystemMessageSpecified As Boolean
        <System.Xml.Serialization.XmlElement(ElementName:="SignatureMethod", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __SignatureMethod As SignatureMethod_Type

        ''' <summary>
        ''' SignatureMethod is a separate member from Sign. Each has its own value and flag.
        ''' </summary>
        <XmlIgnore()> Public Property SignatureMethod As SignatureMethod_Type
            Get
                Return __SignatureMethod
            End Get
            Set(value As SignatureMethod_Type)
                __SignatureMethod = value
                __SignatureMethodSpecified = True
            End Set
        End Property

        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __SignatureMethodSpecified As Boolean
        ''' <summary>
        ''' The delay is kept as text. No parsing or unit conversion happens in this class, so the
        ''' caller must supply it already in the form the schema expects.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="OverdueWarningDelay", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __OverdueWarningDelay As String

        <XmlIgnore()> Public Property OverdueWarningDelay As String
            Get
                Return __OverdueWarningDelay
            End Get
            Set(value As String)
                __OverdueWarningDelay = value
            End Set
        End Property

        ''' <summary>
        ''' OverdueTime is likewise a string, not a date value. It is written verbatim when not
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="OverdueTime", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __OverdueTime As String

        <XmlIgnore()> Public Property OverdueTime As String
            Get
                Return __OverdueTime
            End Get
            Set(value As String)
                __OverdueTime = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElement(GetType(Any), ElementName:="ProductList", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __ProductList As Any

        <XmlIgnore()> Public Property ProductList As Any
            Get
                ' Same lazy creation as E2EControl. Merely reading ProductList, for example to
                ' test its contents, adds an empty ProductList element to later output.
                If __ProductList Is Nothing Then
                    __ProductList = New Any()
                End If
                Return __ProductList
            End Get
            Set(value As Any)
                __ProductList = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElement(GetType(RecipientList_Type), ElementName:="RecipientList", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __RecipientList As RecipientList_Type

        <XmlIgnore()> Public Property RecipientList As RecipientList_Type
            Get
                ' Lazy creation lets callers fill the list through RecipientList without
                ' constructing it first. The side effect is that any read makes the RecipientList
                ' element non-null, so it is serialized.
                If __RecipientList Is Nothing Then
                    __RecipientList = New RecipientList_Type()
                End If
                Return __RecipientList
            End Get
            Set(value As RecipientList_Type)
                __RecipientList = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElement(ElementName:="PublicRecipientListInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __PublicRecipientListInd As TBoolean

        <XmlIgnore()> Public Property PublicRecipientListInd As TBoolean
            Get
                ' PublicRecipientListInd is flagged separately from RecipientList. Setting one
                ' does not cause the other to be written.
                Return __PublicRecipientListInd
            End Get
            Set(value As TBoolean)
                __PublicRecipientListInd = value
                __PublicRecipientListIndSpecified = True
            End Set
        End Property

        <XmlIgnore()> <EditorBrowsable(EditorBrowsableState.Advanced)> Public __PublicRecipientListIndSpecified As Boolean
        <System.Xml.Serialization.XmlElement(GetType(CopyThirdPartyList_Type), ElementName:="CopyThirdPartyList", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.param.1.0")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> Public __CopyThirdPartyList As CopyThirdPartyList_Type

        <XmlIgnore()> Public Property CopyThirdPartyList As CopyThirdPartyList_Type
            Get
                ' Same lazy pattern as RecipientList. After any read the field is non-null, so a
                ' CopyThirdPartyList element is emitted unless the property is later set back to
                ' Nothing.
                If __CopyThirdPartyList Is Nothing Then
                    __CopyThirdPartyList = New CopyThirdPartyList_Type()
                End If
                Return __CopyThirdPartyList
            End Get
            Set(value As CopyThirdPartyList_Type)
                __CopyThirdPartyList = value
            End Set
        End Property

    End Class

End Namespace
