' Defines the classes that XmlSerializer maps to and from the elements of a transfer report
' namespace: error transfer details, typed transfer details, delivery details, an authorisation
' notification report, application details and error details, plus an open-content holder. Each
' class keeps its XML data in public double-underscore fields that carry the XmlElement
' attributes. Same-named properties marked XmlIgnore give callers a plain view of those fields.
' Value-type elements pair with a Boolean ...Specified field that the property setters raise.
' Nested objects are created by their getters on first read, so what gets written depends on which
' properties were set or even only read.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace SwiftNet_ReportSchema

    ''' <summary>
    ''' Carries the same element names as TransferDetails_Type but holds every value except
    ''' StopDetails as text. Dates, flags and codes are therefore kept as they appear, with no enum,
    ''' boolean or dateTime conversion during deserialization. There are no ...Specified flags here,
    ''' so on writing an element is left out only when its field is Nothing.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="ErrorTransferDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class ErrorTransferDetails_Type

        ''' <summary>
        ''' These fields are what XmlSerializer actually reads and writes. Form Qualified puts each
        ''' element in the report namespace, and IsNullable False means a Nothing value produces no
        ''' element at all rather than an xsi:nil one.
        ''' </summary>
        <XmlElement(ElementName:="TransferRef", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferRef As String

        <XmlElement(ElementName:="MsgId", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __MsgId As String

        <XmlElement(ElementName:="DeliveryMode", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __DeliveryMode As String

        <XmlElement(ElementName:="TransferDirection", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferDirection As String

        <XmlElement(ElementName:="TransferStatus", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferStatus As String

        <XmlElement(ElementName:="StartTime", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StartTime As String

        <XmlElement(ElementName:="StateTime", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StateTime As String

        <XmlElement(ElementName:="StopReason", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StopReason As String

        ''' <summary>
        ''' StopDetails is open content: its Any type captures whatever child elements and text the
        ''' report carries under this element.
        ''' </summary>
        <XmlElement(ElementName:="StopDetails", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(Any), Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StopDetails As Any

        <XmlElement(ElementName:="PossibleDuplicate", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __PossibleDuplicate As String

        <XmlElement(ElementName:="AckIndicator", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckIndicator As String

        <XmlElement(ElementName:="Priority", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __Priority As String

        <XmlElement(ElementName:="NRIndicator", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __NRIndicator As String

        <XmlElement(ElementName:="SignIndicator", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __SignIndicator As String

        ''' <summary>
        ''' The properties are marked XmlIgnore so that only the backing fields are mapped to
        ''' elements and each element name is claimed once. Plain string properties just pass
        ''' through to their field, so assigning either one has the same effect.
        ''' </summary>
        <XmlIgnore()> Public Property TransferRef() As String
            Get
                Return Me.__TransferRef
            End Get
            Set(ByVal value As String)
                Me.__TransferRef = value
            End Set
        End Property

        <XmlIgnore()> Public Property MsgId() As String
            Get
                Return Me.__MsgId
            End Get
            Set(ByVal value As String)
                Me.__MsgId = value
            End Set
        End Property

        <XmlIgnore()> Public Property DeliveryMode() As String
            Get
                Return Me.__DeliveryMode
            End Get
            Set(ByVal value As String)
                Me.__DeliveryMode = value
            End Set
        End Property

        <XmlIgnore()> Public Property TransferDirection() As String
            Get
                Return Me.__TransferDirection
            End Get
            Set(ByVal value As String)
                Me.__TransferDirection = value
            End Set
        End Property

        <XmlIgnore()> Public Property TransferStatus() As String
            Get
                Return Me.__TransferStatus
            End Get
            Set(ByVal value As String)
                Me.__TransferStatus = value
            End Set
        End Property

        <XmlIgnore()> Public Property StartTime() As String
            Get
                Return Me.__StartTime
            End Get
            Set(ByVal value As String)
                Me.__StartTime = value
            End Set
        End Property

        <XmlIgnore()> Public Property StateTime() As String
            Get
                Return Me.__StateTime
            End Get
            Set(ByVal value As String)
                Me.__StateTime = value
            End Set
        End Property

        <XmlIgnore()> Public Property StopReason() As String
            Get
                Return Me.__StopReason
            End Get
            Set(ByVal value As String)
                Me.__StopReason = value
            End Set
        End Property

        <XmlIgnore()> Public Property StopDetails() As Any
            Get
                ' Reading StopDetails on an instance that has none creates an empty Any and stores
                ' it. A later serialization then writes an empty StopDetails element even though
                ' nothing was assigned. Test __StopDetails directly to check for presence without
                ' this side effect.
                If (Me.__StopDetails Is Nothing) Then
                    Me.__StopDetails = New Any
                End If
                Return Me.__StopDetails
            End Get
            Set(ByVal value As Any)
                Me.__StopDetails = value
            End Set
        End Property

        <XmlIgnore()> Public Property PossibleDuplicate() As String
            Get
                Return Me.__PossibleDuplicate
            End Get
            Set(ByVal value As String)
                Me.__PossibleDuplicate = value
            End Set
        End Property

        <XmlIgnore()> Public Property AckIndicator() As String
            Get
                Return Me.__AckIndicator
            End Get
            Set(ByVal value As String)
                Me.__AckIndicator = value
            End Set
        End Property

        <XmlIgnore()> Public Property Priority() As String
            Get
                Return Me.__Priority
            End Get
            Set(ByVal value As String)
                Me.__Priority = value
            End Set
        End Property

        <XmlIgnore()> Public Property NRIndicator() As String
            Get
                Return Me.__NRIndicator
            End Get
            Set(ByVal value As String)
                Me.__NRIndicator = value
            End Set
        End Property

        <XmlIgnore()> Public Property SignIndicator() As String
            Get
                Return Me.__SignIndicator
            End Get
            Set(ByVal value As String)
                Me.__SignIndicator = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Typed form of the transfer details: codes map to enum types, times to dateTime and
    ''' indicators to boolean. Value-type fields can never be Nothing, so each one has a companion
    ''' ...Specified field. By XmlSerializer's naming convention, that field decides whether the
    ''' element is written and is set to True when the element is read.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="TransferDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class TransferDetails_Type

        <XmlElement(ElementName:="TransferRef", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferRef As String

        <XmlElement(ElementName:="MsgId", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __MsgId As String

        <XmlElement(ElementName:="DeliveryMode", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __DeliveryMode As DeliveryModeCode

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML, while XmlSerializer still pairs it by
        ''' name with __DeliveryMode. Left False, __DeliveryMode is not written, even if it was
        ''' assigned directly through the field.
        ''' </summary>
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __DeliveryModeSpecified As Boolean

        <XmlElement(ElementName:="TransferDirection", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferDirection As TransferDirectionCode

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferDirectionSpecified As Boolean

        <XmlElement(ElementName:="TransferStatus", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferStatus As TransferStatusCode

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferStatusSpecified As Boolean

        ''' <summary>
        ''' The initializer stamps the construction time in local kind. That value is written only
        ''' once __StartTimeSpecified becomes True, so a freshly built instance serializes with no
        ''' StartTime element.
        ''' </summary>
        <XmlElement(ElementName:="StartTime", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="dateTime", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StartTime As Date = Date.Now

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StartTimeSpecified As Boolean

        ''' <summary>
        ''' Same rule as __StartTime: the Date.Now default stays unwritten until
        ''' __StateTimeSpecified is raised.
        ''' </summary>
        <XmlElement(ElementName:="StateTime", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="dateTime", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StateTime As Date = Date.Now

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StateTimeSpecified As Boolean

        ''' <summary>
        ''' Strings need no Specified flag; leaving StopReason as Nothing is enough to omit it.
        ''' </summary>
        <XmlElement(ElementName:="StopReason", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StopReason As String

        <XmlElement(ElementName:="StopDetails", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(Any), Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StopDetails As Any

        ''' <summary>
        ''' A Boolean defaults to False, so the Specified flag is what separates an absent
        ''' PossibleDuplicate from an explicit false.
        ''' </summary>
        <XmlElement(ElementName:="PossibleDuplicate", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="boolean", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __PossibleDuplicate As Boolean

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __PossibleDuplicateSpecified As Boolean

        <XmlElement(ElementName:="AckIndicator", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="boolean", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckIndicator As Boolean

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckIndicatorSpecified As Boolean

        <XmlElement(ElementName:="Priority", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __Priority As PriorityCode

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __PrioritySpecified As Boolean

        <XmlElement(ElementName:="NRIndicator", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="boolean", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __NRIndicator As Boolean

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __NRIndicatorSpecified As Boolean

        <XmlElement(ElementName:="SignIndicator", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="boolean", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __SignIndicator As Boolean

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __SignIndicatorSpecified As Boolean

        ''' <summary>
        ''' TransferRef and MsgId are plain pass-throughs. Unlike the typed properties below, their
        ''' setters touch no flag, because presence is decided only by whether the string is
        ''' Nothing.
        ''' </summary>
        <XmlIgnore()> Public Property TransferRef() As String
            Get
                Return Me.__TransferRef
            End Get
            Set(ByVal value As String)
                Me.__TransferRef = value
            End Set
        End Property

        <XmlIgnore()> Public Property MsgId() As String
            Get
                Return Me.__MsgId
            End Get
            Set(ByVal value As String)
                Me.__MsgId = value
            End Set
        End Property

        ''' <summary>
        ''' Setters of value-type properties store the value and raise its Specified flag in the
        ''' same step. These setters are the only place in this class where the flags are set, so
        ''' code that assigns the double-underscore fields directly must raise the flag itself.
        ''' </summary>
        <XmlIgnore()> Public Property DeliveryMode() As DeliveryModeCode
            Get
                Return Me.__DeliveryMode
            End Get
            Set(ByVal value As DeliveryModeCode)
                Me.__DeliveryMode = value
                Me.__DeliveryModeSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property TransferDirection() As TransferDirectionCode
            Get
                Return Me.__TransferDirection
            End Get
            Set(ByVal value As TransferDirectionCode)
                Me.__TransferDirection = value
                Me.__TransferDirectionSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property TransferStatus() As TransferStatusCode
            Get
                Return Me.__TransferStatus
            End Get
            Set(ByVal value As TransferStatusCode)
                Me.__TransferStatus = value
                Me.__TransferStatusSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The getter returns __StartTime as stored, which is the Date.Now default when nothing was
        ''' assigned or read. Check __StartTimeSpecified to tell a real start time from that
        ''' default.
        ''' </summary>
        <XmlIgnore()> Public Property StartTime() As Date
            Get
                Return Me.__StartTime
            End Get
            Set(ByVal value As Date)
                Me.__StartTime = value
                Me.__StartTimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' UTC view over the same field: the getter converts the stored time with ToUniversalTime
        ''' and the setter stores value.ToLocalTime. With a machine offset of +02:00, assigning
        ''' 10:00 UTC stores 12:00 local, and reading StartTimeUtc returns 10:00 again.
        ''' </summary>
        <XmlIgnore()> Public Property StartTimeUtc() As Date
            Get
                Return Me.__StartTime.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' ToLocalTime treats a value of unspecified kind as UTC and leaves a value already
                ' marked local unchanged, so a local time passed here is stored as is.
                Me.__StartTime = value.ToLocalTime
                Me.__StartTimeSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property StateTime() As Date
            Get
                Return Me.__StateTime
            End Get
            Set(ByVal value As Date)
                Me.__StateTime = value
                Me.__StateTimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Mirrors StartTimeUtc for StateTime, with the same conversion in each direction and the
        ''' same flag raised on assignment.
        ''' </summary>
        <XmlIgnore()> Public Property StateTimeUtc() As Date
            Get
                Return Me.__StateTime.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.__StateTime = value.ToLocalTime
                Me.__StateTimeSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property StopReason() As String
            Get
                Return Me.__StopReason
            End Get
            Set(ByVal value As String)
                Me.__StopReason = value
            End Set
        End Property

        ''' <summary>
        ''' As in ErrorTransferDetails_Type, merely reading StopDetails creates and keeps an empty
        ''' Any, which then appears as an empty element when serialized.
        ''' </summary>
        <XmlIgnore()> Public Property StopDetails() As Any
            Get
                If (Me.__StopDetails Is Nothing) Then
                    Me.__StopDetails = New Any
                End If
                Return Me.__StopDetails
            End Get
            Set(ByVal value As Any)
                Me.__StopDetails = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning False still raises __PossibleDuplicateSpecified, so setting the property to
        ''' False writes PossibleDuplicate with the text false. Never assigning it writes no
        ''' element.
        ''' </summary>
        <XmlIgnore()> Public Property PossibleDuplicate() As Boolean
            Get
                Return Me.__PossibleDuplicate
            End Get
            Set(ByVal value As Boolean)
                Me.__PossibleDuplicate = value
                Me.__PossibleDuplicateSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' AckIndicator, NRIndicator and SignIndicator follow the same pattern, each with its own
        ''' flag, so each indicator is written or omitted independently of the others.
        ''' </summary>
        <XmlIgnore()> Public Property AckIndicator() As Boolean
            Get
                Return Me.__AckIndicator
            End Get
            Set(ByVal value As Boolean)
                Me.__AckIndicator = value
                Me.__AckIndicatorSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The Priority element is included only after this setter has run or after a Priority
        ''' element was deserialized. Until then, the enum's default value stays out of the output.
        ''' </summary>
        <XmlIgnore()> Public Property Priority() As PriorityCode
            Get
                Return Me.__Priority
            End Get
            Set(ByVal value As PriorityCode)
                Me.__Priority = value
                Me.__PrioritySpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property NRIndicator() As Boolean
            Get
                Return Me.__NRIndicator
            End Get
            Set(ByVal value As Boolean)
                Me.__NRIndicator = value
                Me.__NRIndicatorSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property SignIndicator() As Boolean
            Get
                Return Me.__SignIndicator
            End Get
            Set(ByVal value As Boolean)
                Me.__SignIndicator = value
                Me.__SignIndicatorSpecified = True
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Acknowledgement details of a delivery, built on the same pattern as TransferDetails_Type.
    ''' AckTime and Status are value types gated by Specified flags, and the remaining elements are
    ''' strings omitted when Nothing.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="DeliveryDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class DeliveryDetails_Type

        ''' <summary>
        ''' Defaults to the construction time but is written only once __AckTimeSpecified is True.
        ''' That happens through either AckTime setter or by reading an AckTime element.
        ''' </summary>
        <XmlElement(ElementName:="AckTime", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="dateTime", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckTime As Date = Date.Now

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckTimeSpecified As Boolean

        ''' <summary>
        ''' The status enum is gated by __StatusSpecified in the same way, so its default value is
        ''' not written unless Status was assigned.
        ''' </summary>
        <XmlElement(ElementName:="Status", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __Status As DeliveryStatusCode

        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> Public __StatusSpecified As Boolean

        <XmlElement(ElementName:="AckDescription", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckDescription As String

        <XmlElement(ElementName:="AckInfo", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __AckInfo As String

        <XmlElement(ElementName:="OrigSnFRef", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __OrigSnFRef As String

        <XmlElement(ElementName:="ThirdPartyDN", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __ThirdPartyDN As String

        <XmlElement(ElementName:="RecipientDN", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __RecipientDN As String

        <XmlIgnore()> Public Property AckTime() As Date
            Get
                Return Me.__AckTime
            End Get
            Set(ByVal value As Date)
                Me.__AckTime = value
                Me.__AckTimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Same conversion as StartTimeUtc: a UTC value assigned here is stored as local time, and
        ''' the getter converts back. Either setter raises __AckTimeSpecified.
        ''' </summary>
        <XmlIgnore()> Public Property AckTimeUtc() As Date
            Get
                Return Me.__AckTime.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.__AckTime = value.ToLocalTime
                Me.__AckTimeSpecified = True
            End Set
        End Property

        <XmlIgnore()> Public Property Status() As DeliveryStatusCode
            Get
                Return Me.__Status
            End Get
            Set(ByVal value As DeliveryStatusCode)
                Me.__Status = value
                Me.__StatusSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The string properties of this class only wrap their fields. Assigning Nothing removes
        ''' the element from the next serialization.
        ''' </summary>
        <XmlIgnore()> Public Property AckDescription() As String
            Get
                Return Me.__AckDescription
            End Get
            Set(ByVal value As String)
                Me.__AckDescription = value
            End Set
        End Property

        <XmlIgnore()> Public Property AckInfo() As String
            Get
                Return Me.__AckInfo
            End Get
            Set(ByVal value As String)
                Me.__AckInfo = value
            End Set
        End Property

        <XmlIgnore()> Public Property OrigSnFRef() As String
            Get
                Return Me.__OrigSnFRef
            End Get
            Set(ByVal value As String)
                Me.__OrigSnFRef = value
            End Set
        End Property

        <XmlIgnore()> Public Property ThirdPartyDN() As String
            Get
                Return Me.__ThirdPartyDN
            End Get
            Set(ByVal value As String)
                Me.__ThirdPartyDN = value
            End Set
        End Property

        <XmlIgnore()> Public Property RecipientDN() As String
            Get
                Return Me.__RecipientDN
            End Get
            Set(ByVal value As String)
                Me.__RecipientDN = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Open-content holder used for elements whose contents are not typed here. XmlSerializer fills
    ''' d with the child elements it finds and __Value with the element's text content. An element's
    ''' text and its unrecognised markup are therefore both captured on reading and written back
    ''' from these two fields.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="Any", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class Any

        ''' <summary>
        ''' d has no wrapper property, so callers read and fill the array directly. Its entries keep
        ''' their own element names and namespaces.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> Public d() As Xml.XmlElement

        ''' <summary>
        ''' XmlText maps this field to the character content of the element itself rather than to a
        ''' child element.
        ''' </summary>
        <XmlText(DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __Value As String

        ''' <summary>
        ''' Value only wraps __Value; assigning Nothing leaves the element with no text of its own.
        ''' </summary>
        <XmlIgnore()> Public Property Value() As String
            Get
                Return Me.__Value
            End Get
            Set(ByVal value As String)
                Me.__Value = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Aggregates the RequestDetails, TransferDetails and YCopyNotifDetails parts of a notification
    ''' report. Each getter creates its child object on first read, so callers can set nested values
    ''' through a chain such as TransferDetails.MsgId without constructing the parts first.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="AuthNotifReport_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class AuthNotifReport_Type

        <XmlElement(ElementName:="RequestDetails", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(RequestDetails_Type), Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __RequestDetails As RequestDetails_Type

        <XmlElement(ElementName:="TransferDetails", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(TransferDetails_Type), Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __TransferDetails As TransferDetails_Type

        <XmlElement(ElementName:="YCopyNotifDetails", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(YCopyNotifDetails_Type), Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __YCopyNotifDetails As YCopyNotifDetails_Type

        <XmlIgnore()> Public Property RequestDetails() As RequestDetails_Type
            Get
                ' Lazy creation means that reading RequestDetails on a report with none adds an
                ' empty RequestDetails element to later output. Read __RequestDetails directly
                ' when checking whether the part exists.
                If (Me.__RequestDetails Is Nothing) Then
                    Me.__RequestDetails = New RequestDetails_Type
                End If
                Return Me.__RequestDetails
            End Get
            Set(ByVal value As RequestDetails_Type)
                Me.__RequestDetails = value
            End Set
        End Property

        ''' <summary>
        ''' A TransferDetails_Type created here starts with every Specified flag False and every
        ''' string Nothing. The new part therefore serializes as an empty element until its
        ''' properties are set.
        ''' </summary>
        <XmlIgnore()> Public Property TransferDetails() As TransferDetails_Type
            Get
                If (Me.__TransferDetails Is Nothing) Then
                    Me.__TransferDetails = New TransferDetails_Type
                End If
                Return Me.__TransferDetails
            End Get
            Set(ByVal value As TransferDetails_Type)
                Me.__TransferDetails = value
            End Set
        End Property

        ''' <summary>
        ''' Same get-or-create behaviour for YCopyNotifDetails. Assigning Nothing through the setter
        ''' removes the part, but only until the next read recreates it.
        ''' </summary>
        <XmlIgnore()> Public Property YCopyNotifDetails() As YCopyNotifDetails_Type
            Get
                If (Me.__YCopyNotifDetails Is Nothing) Then
                    Me.__YCopyNotifDetails = New YCopyNotifDetails_Type
                End If
                Return Me.__YCopyNotifDetails
            End Get
            Set(ByVal value As YCopyNotifDetails_Type)
                Me.__YCopyNotifDetails = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Wraps a single ProductList element whose contents are open, held in an Any rather than a
    ''' typed list.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="ApplicationDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class ApplicationDetails_Type

        <XmlElement(ElementName:="ProductList", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(Any), Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __ProductList As Any

        ''' <summary>
        ''' Reading ProductList creates and keeps an empty Any when none is present, so the element
        ''' is written empty afterwards.
        ''' </summary>
        <XmlIgnore()> Public Property ProductList() As Any
            Get
                If (Me.__ProductList Is Nothing) Then
                    Me.__ProductList = New Any
                End If
                Return Me.__ProductList
            End Get
            Set(ByVal value As Any)
                Me.__ProductList = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Error code and reason as plain text elements; each is omitted from output while its field is
    ''' Nothing.
    ''' </summary>
    <Serializable(), XmlType(TypeName:="ErrorDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class ErrorDetails_Type

        <XmlElement(ElementName:="Code", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __Code As String

        <XmlElement(ElementName:="Reason", Form:=Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"), EditorBrowsable(EditorBrowsableState.Advanced)> Public __Reason As String

        ''' <summary>
        ''' Code and Reason only pass through to their fields, with no checks on content or length.
        ''' </summary>
        <XmlIgnore()> Public Property Code() As String
            Get
                Return Me.__Code
            End Get
            Set(ByVal value As String)
                Me.__Code = value
            End Set
        End Property

        <XmlIgnore()> Public Property Reason() As String
            Get
                Return Me.__Reason
            End Get
            Set(ByVal value As String)
                Me.__Reason = value
            End Set
        End Property

    End Class

End Namespace
