' Maps the elements of a file-transfer report schema onto plain classes that XmlSerializer reads
' and writes. Each class keeps its data in public double-underscore fields that carry the XML
' attributes, while same-named XmlIgnore properties give calling code a typed view of those
' fields. Boolean, Date and code-typed elements are paired with a Specified flag that their
' property setter raises, so such an element is written only once code has assigned it or it was
' present in parsed XML. Nested objects are created on first read of their property. Request, file
' and transfer details sit inside the success and recovery containers, and the serializer walks
' these containers from the top down.
Option Explicit On 

Namespace SwiftNet_ReportSchema

    ''' <summary>
    '''   (PRIMA Delivery TRANSFER DETAILS TYPE)
    '''   - Transfer Reference of the Transfer
    '''   - Message (External) Identifier of the Transfer
    '''   - Delivery Mode of the Transfer
    '''   - Brief Direction of the Transfer
    '''   - Start (creation) Time of the Transfer
    '''   - Time of last state change occurring before the transfer to end
    '''    state (no time is provided for end states)
    '''   - (UNUSED) Reason why transfer has reached an end state (not for End states)
    '''   - (UNUSED) Additional Information about the reason why the transfer has
    '''    stopped (add SN mapping, etc. directly as child of this element to allow
    '''    for better XML Validation)
    '''   - (UNUSED) Flag indicating whether this transfer is a possible duplicate -values false / true with false as default when not present
    '''   - Ack Indicator of the Transfer
    '''   - (UNUSED) SnF Priority of the Transfer
    '''   - NRIndicator of the Transfer
    '''   - SGNIndicator of the Transfer
    ''' 	</summary>
    <System.Serializable(), _
        System.Xml.Serialization.XmlTypeAttribute(TypeName:="DeliveryTransferDetails_Type", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class DeliveryTransferDetails_Type

        ''' <summary>
        ''' DeliveryTransferDetails_Type holds one transfer's state for the report. XmlSerializer
        ''' writes each public __ field as a qualified element in the report namespace. The property
        ''' of the same name below is XmlIgnore, so each element is emitted once, from the field.
        ''' IsNullable:=False means a Nothing string such as this one is left out of the output
        ''' rather than written as a nil element.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="TransferRef", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __TransferRef As String


        ''' <summary>
        ''' MsgId has no Specified partner because it is a reference type. It is written whenever
        ''' the field is not Nothing and skipped when it is.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="MsgId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __MsgId As String


        ''' <summary>
        ''' DeliveryMode is a value type, so it can never be Nothing. Whether the element is written
        ''' depends on __DeliveryModeSpecified instead, following XmlSerializer's convention of a
        ''' Boolean member named after the field plus Specified.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="DeliveryMode", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __DeliveryMode As DeliveryModeCode

        ''' <summary>
        ''' Starts False, so a freshly built object omits DeliveryMode even though the field holds
        ''' the type's default value. The DeliveryMode setter raises the flag, and on reading XML
        ''' the serializer sets it True when the element is present. XmlIgnore keeps the flag itself
        ''' out of the document.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __DeliveryModeSpecified As Boolean


        ''' <summary>
        ''' Uses the same value-plus-flag pairing as DeliveryMode. Assign through the
        ''' TransferDirection property, or set the flag by hand, or the direction is dropped from
        ''' the output.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="TransferDirection", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __TransferDirection As TransferDirectionCode

        ''' <summary>
        ''' Raised only by the TransferDirection setter or by deserialization. Writing
        ''' __TransferDirection directly leaves the flag False and the element unwritten.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __TransferDirectionSpecified As Boolean


        ''' <summary>
        ''' Initialized to the local time at construction, but that value is written only if
        ''' __StartTimeSpecified is True. For example, an object built at 10:00 and never given a
        ''' StartTime produces no StartTime element. When deserializing XML that lacks the element,
        ''' the field keeps this construction-time value, so check the flag before relying on it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="StartTime", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __StartTime As Date = System.DateTime.Now()

        ''' <summary>
        ''' Set by the StartTime and StartTimeUtc setters. Neither getter touches it, so reading the
        ''' time never makes it appear in the output.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __StartTimeSpecified As Boolean


        ''' <summary>
        ''' Follows the same construction-time default and flag rule as __StartTime. Leaving
        ''' __StateTimeSpecified False is the way to keep this element out of a report.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="StateTime", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __StateTime As Date = System.DateTime.Now()

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __StateTimeSpecified As Boolean


        ''' <summary>
        ''' A plain string element, omitted while Nothing. The StopReason property sets no flag
        ''' because a string's presence is decided by Nothing alone.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="StopReason", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __StopReason As String


        ''' <summary>
        ''' The GetType(Any) in the attribute ties the StopDetails element to the Any class for both
        ''' writing and reading. The field stays Nothing, and the element stays absent, until
        ''' something is assigned or the StopDetails getter is called.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(GetType(Any), ElementName:="StopDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __StopDetails As Any


        ''' <summary>
        ''' An unset flag and a False value read the same in code, since Boolean defaults to False.
        ''' Only __PossibleDuplicateSpecified tells whether the element was actually present in
        ''' parsed XML.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="PossibleDuplicate", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __PossibleDuplicate As Boolean

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __PossibleDuplicateSpecified As Boolean


        ''' <summary>
        ''' Written as the xsd boolean text true or false, and only when __AckIndicatorSpecified is
        ''' set. Assigning False through the property still writes the element, because the setter
        ''' raises the flag whatever the value.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="AckIndicator", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __AckIndicator As Boolean

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __AckIndicatorSpecified As Boolean


        ''' <summary>
        ''' Priority uses a code type rather than a string. Like the other flagged members, its
        ''' element is written only after the Priority setter runs or when it was present in parsed
        ''' XML.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="Priority", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __Priority As PriorityCode

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __PrioritySpecified As Boolean


        ''' <summary>
        ''' The serializer takes the element name from ElementName, not from the field. Renaming the
        ''' field or property leaves the document unchanged, but changing ElementName changes it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="NRIndicator", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __NRIndicator As Boolean

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __NRIndicatorSpecified As Boolean


        ''' <summary>
        ''' The element name here is SignIndicator. Code that builds or reads this XML by other
        ''' means must use this exact, case-sensitive name in the report namespace.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="SignIndicator", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __SignIndicator As Boolean

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __SignIndicatorSpecified As Boolean


        ''' <summary>
        ''' The properties from here on are the code-facing surface. They are XmlIgnore so the
        ''' serializer does not emit a second copy of each element under the property name, and all
        ''' storage stays in the __ fields above.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TransferRef() As String
            Get
                Return Me.__TransferRef
            End Get
            Set(ByVal Value As String)
                ' A plain pass-through with no validation, trimming or flag. Assigning Nothing
                ' removes the element from the next serialization.
                Me.__TransferRef = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property MsgId() As String
            Get
                Return Me.__MsgId
            End Get
            Set(ByVal Value As String)
                Me.__MsgId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property DeliveryMode() As DeliveryModeCode
            Get
                Return Me.__DeliveryMode
            End Get
            Set(ByVal Value As DeliveryModeCode)
                Me.__DeliveryMode = value
                ' Raising the flag here is what makes an assignment show up in the XML. Code that
                ' writes __DeliveryMode directly must set __DeliveryModeSpecified itself.
                Me.__DeliveryModeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TransferDirection() As TransferDirectionCode
            Get
                Return Me.__TransferDirection
            End Get
            Set(ByVal Value As TransferDirectionCode)
                Me.__TransferDirection = value
                ' The flag is set even when the assigned value equals the current one. Any
                ' assignment, including the type's default value, therefore forces the element
                ' into the output.
                Me.__TransferDirectionSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Returns and stores the Date unchanged, including its Kind, so local, UTC and unspecified
        ''' values all pass through as given. StartTimeUtc is the converting view of the same field.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property StartTime() As Date
            Get
                Return Me.__StartTime
            End Get
            Set(ByVal Value As Date)
                Me.__StartTime = value
                Me.__StartTimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property StartTimeUtc() As Date
            Get
                ' Converts on every read rather than storing a second copy, so StartTime and
                ' StartTimeUtc always describe the same instant. ToUniversalTime treats a Local or
                ' Unspecified value as local time and returns a Utc-kind value unchanged.
                Return Me.__StartTime.ToUniversalTime
            End Get
            Set(ByVal Value As Date)
                ' Stores the local equivalent of the given time. For example, a Utc-kind 08:00 on
                ' a machine two hours ahead of UTC is kept as local 10:00, and the getter turns it
                ' back into 08:00. ToLocalTime treats an Unspecified value as UTC.
                Me.__StartTime = value.ToLocalTime
                ' Raised here just as in StartTime, so either setter is enough to put StartTime
                ' into the output.
                Me.__StartTimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property StateTime() As Date
            Get
                Return Me.__StateTime
            End Get
            Set(ByVal Value As Date)
                Me.__StateTime = value
                Me.__StateTimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property StateTimeUtc() As Date
            Get
                ' Applies the same read-time conversion as StartTimeUtc, over __StateTime.
                Return Me.__StateTime.ToUniversalTime
            End Get
            Set(ByVal Value As Date)
                ' Uses the same local storage rule as StartTimeUtc. For example, a UTC 23:30 on a
                ' machine one hour ahead is kept as local 00:30 of the next day, and it still
                ' reads back as 23:30 through this property.
                Me.__StateTime = value.ToLocalTime
                ' Either StateTime setter raises the flag, so the element is written after an
                ' assignment through either view.
                Me.__StateTimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property StopReason() As String
            Get
                Return Me.__StopReason
            End Get
            Set(ByVal Value As String)
                ' No flag is involved, so assigning Nothing is the only way to keep StopReason out
                ' of the output.
                Me.__StopReason = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property StopDetails() As Any
            Get
                ' Reading StopDetails creates and stores an empty Any when none exists. From then
                ' on the field is not Nothing, so the serializer writes a StopDetails element even
                ' if nothing was filled in. To test for presence without adding the element, check
                ' __StopDetails instead.
                If (Me.__StopDetails Is Nothing) Then
                    Me.__StopDetails = New [Any]
                End If
                Return Me.__StopDetails
            End Get
            Set(ByVal Value As Any)
                ' Assigning Nothing removes the element again, though the next read of the getter
                ' recreates it.
                Me.__StopDetails = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property PossibleDuplicate() As Boolean
            Get
                Return Me.__PossibleDuplicate
            End Get
            Set(ByVal Value As Boolean)
                Me.__PossibleDuplicate = value
                ' Any assignment, True or False, makes PossibleDuplicate appear in the output.
                Me.__PossibleDuplicateSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property AckIndicator() As Boolean
            Get
                Return Me.__AckIndicator
            End Get
            Set(ByVal Value As Boolean)
                Me.__AckIndicator = value
                ' Raised on every assignment, so AckIndicator is written from then on whatever its
                ' value.
                Me.__AckIndicatorSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Priority() As PriorityCode
            Get
                Return Me.__Priority
            End Get
            Set(ByVal Value As PriorityCode)
                Me.__Priority = value
                ' Raised on every assignment, so Priority is written from then on.
                Me.__PrioritySpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property NRIndicator() As Boolean
            Get
                Return Me.__NRIndicator
            End Get
            Set(ByVal Value As Boolean)
                Me.__NRIndicator = value
                ' Raised on every assignment, so NRIndicator is written from then on, even when
                ' False.
                Me.__NRIndicatorSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property SignIndicator() As Boolean
            Get
                Return Me.__SignIndicator
            End Get
            Set(ByVal Value As Boolean)
                Me.__SignIndicator = value
                ' Raised on every assignment, so SignIndicator is written from then on, even when
                ' False.
                Me.__SignIndicatorSpecified = True
            End Set
        End Property

    End Class

    ''' <summary>
    '''   (FILE DETAILS TYPE)
    '''   - Physical name of the decrypted file
    '''   - Logical name of the decrypted file
    '''   - A retrievable file description
    '''   - (Used) A file info element (used for the file information sent by
    '''    TrxManager in the input from UUOut
    '''   - Size of the decrypted file
    '''   - Digest of the decrypted file
    ''' 	</summary>
    <System.Serializable(), _
        System.Xml.Serialization.XmlTypeAttribute(TypeName:="FileDetailsType", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class FileDetailsType


        ''' <summary>
        ''' FileDetailsType describes the transferred file. All six of its elements are reference
        ''' types with no Specified flags, so each is written exactly when its field is not Nothing.
        ''' PhysicalName is a plain string, passed through with no path checks in this class.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="PhysicalName", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __PhysicalName As String


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="LogicalName", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __LogicalName As String


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="FileDescription", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __FileDescription As String


        ''' <summary>
        ''' FileInfo is carried as a string element, so any structured content must be turned into
        ''' text by the caller. XmlSerializer escapes markup characters in it rather than embedding
        ''' them as child elements.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="FileInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __FileInfo As String


        ''' <summary>
        ''' Size is a MinZero object rather than a number. The GetType(MinZero) in the attribute
        ''' fixes the class the serializer uses for this element on both write and read.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(GetType(MinZero), ElementName:="Size", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __Size As MinZero


        ''' <summary>
        ''' Digest follows the same object-valued pattern, using DigestType.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(GetType(DigestType), ElementName:="Digest", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __Digest As DigestType


        <System.Xml.Serialization.XmlIgnore()> _
        Public Property PhysicalName() As String
            Get
                Return Me.__PhysicalName
            End Get
            Set(ByVal Value As String)
                ' Like the other string setters in this class, this setter stores the given text
                ' as is, and Nothing removes the element.
                Me.__PhysicalName = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property LogicalName() As String
            Get
                Return Me.__LogicalName
            End Get
            Set(ByVal Value As String)
                Me.__LogicalName = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property FileDescription() As String
            Get
                Return Me.__FileDescription
            End Get
            Set(ByVal Value As String)
                Me.__FileDescription = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property FileInfo() As String
            Get
                Return Me.__FileInfo
            End Get
            Set(ByVal Value As String)
                Me.__FileInfo = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Size() As MinZero
            Get
                ' Reading Size for the first time stores a new MinZero, which then serializes as a
                ' Size element whatever its content. Assigning Nothing removes it again.
                If (Me.__Size Is Nothing) Then
                    Me.__Size = New MinZero
                End If
                Return Me.__Size
            End Get
            Set(ByVal Value As MinZero)
                ' Stores the caller's object, not a copy, so later changes the caller makes to it
                ' are reflected when this object is serialized.
                Me.__Size = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Digest() As DigestType
            Get
                ' Reading Digest likewise creates and keeps an empty DigestType, so a caller that
                ' only inspects it adds a Digest element to the output.
                If (Me.__Digest Is Nothing) Then
                    Me.__Digest = New DigestType
                End If
                Return Me.__Digest
            End Get
            Set(ByVal Value As DigestType)
                Me.__Digest = value
            End Set
        End Property

    End Class

    ''' <summary>
    '''   (REQUEST DETAILS TYPE)
    '''   - The (local) Requestor
    '''   - (For Recovery) The (remote) Responder (add remote EIN mapping
    '''    directly as child of this element to allow for better XML
    '''    Validation)
    '''   - The Service name of the Transfer
    '''   - The Request Type of the Transfer
    '''   - Security Information of the Transfer
    '''   - The Transfer Description of the Transfer
    '''   - Additional Transfer Information of the Transfer
    '''   - The Reference assigned by the Requestor to the request
    '''   - File Details
    '''   - (UNUSED) Header Info
    '''   - (UNUSED) Over due warning delay
    '''   - (UNUSED) Over due time
    '''   - (UNUSED) Request details for file distribution
    '''   - (UNUSED) Dynamic copy Info
    ''' 	</summary>
    <System.Serializable(), _
        System.Xml.Serialization.XmlTypeAttribute(TypeName:="RequestDetails_Type", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class RequestDetails_Type


        ''' <summary>
        ''' RequestDetails_Type gathers the request-side data of a transfer. Each string member is
        ''' written only when it is not Nothing, and the file details nest as a FileDetailsType.
        ''' FileDistribution is the only Boolean, so it is the only member with a Specified flag.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="Requestor", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __Requestor As String


        ''' <summary>
        ''' Responder has the same plain string form as Requestor. Nothing here links the two or
        ''' checks that both are set.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="Responder", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __Responder As String


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="Service", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __Service As String


        ''' <summary>
        ''' RequestType, Security and the other descriptive elements are untyped strings. The
        ''' serializer accepts any text and checks no enumeration or format, so the caller must
        ''' supply valid values.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="RequestType", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __RequestType As String


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="Security", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __Security As String


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="TransferDescription", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __TransferDescription As String


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="TransferInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __TransferInfo As String


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="RequestReference", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __RequestReference As String


        ''' <summary>
        ''' FileDetails nests a full FileDetailsType element. Its own Size and Digest are objects
        ''' too, so RequestDetails contains FileDetails, which in turn contains Size and Digest.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(GetType(FileDetailsType), ElementName:="FileDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __FileDetails As FileDetailsType


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="HeaderInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __HeaderInfo As String


        ''' <summary>
        ''' OverdueWarningDelay and OverdueTime are declared with DataType string, so no duration or
        ''' time parsing takes place on read. The text in the document is kept as text.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="OverdueWarningDelay", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __OverdueWarningDelay As String


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="OverdueTime", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __OverdueTime As String


        ''' <summary>
        ''' Defaults to False and has a flag, following the same rule as the indicators in
        ''' DeliveryTransferDetails_Type.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(ElementName:="FileDistribution", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __FileDistribution As Boolean
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
        System.Xml.Serialization.XmlIgnore()> _
        Public __FileDistributionSpecified As Boolean


        ''' <summary>
        ''' FileDistributionDetails and DynamicCopyDetails are object elements of their own types.
        ''' Like FileDetails, each is written only when its field is not Nothing.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(GetType(FileDistributionDetails_Type), ElementName:="FileDistributionDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __FileDistributionDetails As FileDistributionDetails_Type


        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
            System.Xml.Serialization.XmlElementAttribute(GetType(DynamicCopyDetails_Type), ElementName:="DynamicCopyDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
            Public __DynamicCopyDetails As DynamicCopyDetails_Type


        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Requestor() As String
            Get
                Return Me.__Requestor
            End Get
            Set(ByVal Value As String)
                Me.__Requestor = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Responder() As String
            Get
                Return Me.__Responder
            End Get
            Set(ByVal Value As String)
                Me.__Responder = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Service() As String
            Get
                Return Me.__Service
            End Get
            Set(ByVal Value As String)
                Me.__Service = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property RequestType() As String
            Get
                Return Me.__RequestType
            End Get
            Set(ByVal Value As String)
                Me.__RequestType = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Security() As String
            Get
                Return Me.__Security
            End Get
            Set(ByVal Value As String)
                Me.__Security = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TransferDescription() As String
            Get
                Return Me.__TransferDescription
            End Get
            Set(ByVal Value As String)
                Me.__TransferDescription = value
            End Set
        End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property TransferInfo() As String
			Get
				Return Me.__TransferInfo
			End Get
			Set(ByVal Value As String)
				' Value and value name the same parameter, since Visual Basic identifiers are
				' case-insensitive. The mixed casing across these setters has no effect.
				Me.__TransferInfo = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property RequestReference() As String
			Get
				Return Me.__RequestReference
			End Get
			Set(ByVal Value As String)
				Me.__RequestReference = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property FileDetails() As FileDetailsType
			Get
				' The first read of FileDetails stores an empty FileDetailsType. Code such as
				' RequestDetails.FileDetails.Size can therefore be chained without a Nothing
				' check, but each level it touches becomes a written element.
				If (Me.__FileDetails Is Nothing) Then
					Me.__FileDetails = New FileDetailsType
				End If
				Return Me.__FileDetails
			End Get
			Set(ByVal Value As FileDetailsType)
				' Assigning Nothing drops FileDetails from the output until the getter is read
				' again.
				Me.__FileDetails = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property HeaderInfo() As String
			Get
				Return Me.__HeaderInfo
			End Get
			Set(ByVal Value As String)
				Me.__HeaderInfo = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property OverdueWarningDelay() As String
			Get
				Return Me.__OverdueWarningDelay
			End Get
			Set(ByVal Value As String)
				Me.__OverdueWarningDelay = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property OverdueTime() As String
			Get
				Return Me.__OverdueTime
			End Get
			Set(ByVal Value As String)
				Me.__OverdueTime = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property FileDistribution() As Boolean
			Get
				Return Me.__FileDistribution
			End Get
			Set(ByVal Value As Boolean)
				Me.__FileDistribution = value
				' Raised on any assignment, so even False puts FileDistribution in the output.
				Me.__FileDistributionSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property FileDistributionDetails() As FileDistributionDetails_Type
			Get
				' Reading this property creates and keeps an empty FileDistributionDetails_Type,
				' after which the element is serialized.
				If (Me.__FileDistributionDetails Is Nothing) Then
					Me.__FileDistributionDetails = New FileDistributionDetails_Type
				End If
				Return Me.__FileDistributionDetails
			End Get
			Set(ByVal Value As FileDistributionDetails_Type)
				Me.__FileDistributionDetails = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property DynamicCopyDetails() As DynamicCopyDetails_Type
			Get
				' Uses the same lazy creation for DynamicCopyDetails_Type, so merely reading the
				' property adds a DynamicCopyDetails element.
				If (Me.__DynamicCopyDetails Is Nothing) Then
					Me.__DynamicCopyDetails = New DynamicCopyDetails_Type
				End If
				Return Me.__DynamicCopyDetails
			End Get
			Set(ByVal Value As DynamicCopyDetails_Type)
				Me.__DynamicCopyDetails = value
			End Set
		End Property

	End Class

	''' <summary>
	'''   Specific Cancel action Rules
	'''   For this element (OPTIONAL):
	'''   - NOTE: this element is ONLY possible if the Request message type is
	'''    Cancel (MT086) with Cancellation reason codes = ‘CAF’ or ‘CNF’.
	'''   - The Notification Queue of the SnF component
	'''   - The time of creation of the SnF input
	'''   - The Copy Indicator of the SnF input
	'''   - The Authorisation or Notification Indicator of the SnF input
	''' 	</summary>
	<System.Serializable(), _
		System.Xml.Serialization.XmlTypeAttribute(TypeName:="SnFEmissionDetails_Type", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"), _
		System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class SnFEmissionDetails_Type

		''' <summary>
		''' SnFEmissionDetails_Type holds four string elements and no flags or nested objects. It
		''' serializes as whichever of the four fields are not Nothing.
		''' </summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(ElementName:="NotifQueue", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __NotifQueue As String


		''' <summary>
		''' SnFInputTime is a string, not a Date, so unlike StartTime it gets no dateTime formatting
		''' or time-zone conversion. The text goes in and comes out unchanged.
		''' </summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(ElementName:="SnFInputTime", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __SnFInputTime As String


		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(ElementName:="CopyIndicator", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __CopyIndicator As String


		''' <summary>
		''' AuthNotifInd is also text, and no check on its values is made here.
		''' </summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(ElementName:="AuthNotifInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __AuthNotifInd As String


		<System.Xml.Serialization.XmlIgnore()> _
		Public Property NotifQueue() As String
			Get
				Return Me.__NotifQueue
			End Get
			Set(ByVal Value As String)
				' The setters in this class are plain assignments with no flags, because every
				' member is a reference-type string.
				Me.__NotifQueue = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property SnFInputTime() As String
			Get
				Return Me.__SnFInputTime
			End Get
			Set(ByVal Value As String)
				Me.__SnFInputTime = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property CopyIndicator() As String
			Get
				Return Me.__CopyIndicator
			End Get
			Set(ByVal Value As String)
				Me.__CopyIndicator = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property AuthNotifInd() As String
			Get
				Return Me.__AuthNotifInd
			End Get
			Set(ByVal Value As String)
				Me.__AuthNotifInd = value
			End Set
		End Property

	End Class

	''' <summary>
	'''   Only available for Recovery requests (FileRecover MT097)
	'''   - Request Details
	'''   - Transfer Details
	''' 	</summary>
	<System.Serializable(), _
		System.Xml.Serialization.XmlTypeAttribute(TypeName:="Recovery_FileTransferDetails_type", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"), _
		System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class Recovery_FileTransferDetails_type

		''' <summary>
		''' Recovery_FileTransferDetails_type pairs a RequestDetails_Type with a
		''' TransferDetails_Type and holds nothing else. Both are object elements, so each is
		''' omitted while its field is Nothing.
		''' </summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(GetType(RequestDetails_Type), ElementName:="RequestDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __RequestDetails As RequestDetails_Type

		''' <summary>
		''' This field is typed TransferDetails_Type, not the DeliveryTransferDetails_Type declared
		''' above. The GetType in the attribute names the same type as the field.
		''' </summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(GetType(TransferDetails_Type), ElementName:="TransferDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __TransferDetails As TransferDetails_Type


		<System.Xml.Serialization.XmlIgnore()> _
		Public Property RequestDetails() As RequestDetails_Type
			Get
				' Reading RequestDetails creates and keeps an empty RequestDetails_Type, so the
				' recovery element gains a RequestDetails child as soon as any code reads it.
				If (Me.__RequestDetails Is Nothing) Then
					Me.__RequestDetails = New RequestDetails_Type
				End If
				Return Me.__RequestDetails
			End Get
			Set(ByVal Value As RequestDetails_Type)
				Me.__RequestDetails = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property TransferDetails() As TransferDetails_Type
			Get
				' Uses the same lazy creation for TransferDetails. Use __TransferDetails to test
				' for presence without creating the element.
				If (Me.__TransferDetails Is Nothing) Then
					Me.__TransferDetails = New TransferDetails_Type
				End If
				Return Me.__TransferDetails
			End Get
			Set(ByVal Value As TransferDetails_Type)
				Me.__TransferDetails = value
			End Set
		End Property

	End Class

	''' <summary>
	'''   Specific Rules
	'''   - REQUEST DETAILS
	'''   - TRANSFER DETAILS: All elements are supported with no obligation
	'''   - SnF EMISSION (for Cancel transfers, MT086 with Cancellation reason
	'''    ‘CAF’ or ‘CNF’)
	'''   - APPLICATION DETAILS: This element contains the primary and alternative
	'''    names of the Application Interface implied in transferring the file.
	''' 	</summary>
	<System.Serializable(), _
		System.Xml.Serialization.XmlTypeAttribute(TypeName:="SuccessReport_Type", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"), _
		System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class SuccessReport_Type

		''' <summary>
		''' SuccessReport_Type combines request, transfer, SnF and application details as four
		''' optional child objects. An element is emitted only for each field that is not Nothing.
		''' </summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(GetType(RequestDetails_Type), ElementName:="RequestDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __RequestDetails As RequestDetails_Type

		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(GetType(TransferDetails_Type), ElementName:="TransferDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __TransferDetails As TransferDetails_Type

		''' <summary>
		''' SnFDetails takes SnFDetails_Type. SnFEmissionDetails_Type in this file declares no base
		''' class, so an instance of it cannot be stored in this field.
		''' </summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(GetType(SnFDetails_Type), ElementName:="SnFDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __SnFDetails As SnFDetails_Type

		''' <summary>
		''' ApplicationDetails completes the four children. Like the others, it relies on the
		''' attribute's GetType to choose the element's class.
		''' </summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
			System.Xml.Serialization.XmlElementAttribute(GetType(ApplicationDetails_Type), ElementName:="ApplicationDetails", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0")> _
			Public __ApplicationDetails As ApplicationDetails_Type


		<System.Xml.Serialization.XmlIgnore()> _
		Public Property RequestDetails() As RequestDetails_Type
			Get
				' Uses lazy creation, as in the other container getters. A chained call such as
				' report.RequestDetails.FileDetails.PhysicalName = x builds each missing level on
				' the way down and leaves all of them in the output.
				If (Me.__RequestDetails Is Nothing) Then
					Me.__RequestDetails = New RequestDetails_Type
				End If
				Return Me.__RequestDetails
			End Get
			Set(ByVal Value As RequestDetails_Type)
				Me.__RequestDetails = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property TransferDetails() As TransferDetails_Type
			Get
				' Reading TransferDetails creates and keeps an empty TransferDetails_Type when
				' none is set.
				If (Me.__TransferDetails Is Nothing) Then
					Me.__TransferDetails = New TransferDetails_Type
				End If
				Return Me.__TransferDetails
			End Get
			Set(ByVal Value As TransferDetails_Type)
				Me.__TransferDetails = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property SnFDetails() As SnFDetails_Type
			Get
				' Reading SnFDetails creates and keeps an empty SnFDetails_Type, so a report that
				' is only inspected still gains an SnFDetails element.
				If (Me.__SnFDetails Is Nothing) Then
					Me.__SnFDetails = New SnFDetails_Type
				End If
				Return Me.__SnFDetails
			End Get
			Set(ByVal Value As SnFDetails_Type)
				Me.__SnFDetails = value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		Public Property ApplicationDetails() As ApplicationDetails_Type
			Get
				' Reading ApplicationDetails creates and keeps an empty ApplicationDetails_Type
				' when none is set.
				If (Me.__ApplicationDetails Is Nothing) Then
					Me.__ApplicationDetails = New ApplicationDetails_Type
				End If
				Return Me.__ApplicationDetails
			End Get
			Set(ByVal Value As ApplicationDetails_Type)
				' Assigning Nothing drops ApplicationDetails from the next serialization, though a
				' later read of the getter creates a fresh empty one.
				Me.__ApplicationDetails = value
			End Set
		End Property

	End Class

End Namespace
