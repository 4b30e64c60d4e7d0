' Defines the request-parameter records that XmlSerializer turns into, and reads from, XML
' elements in the urn:swift:sag:xsd:fta.param.1.0 namespace. Each class keeps its data in public
' double-underscore fields that carry the XML mapping, and wraps them in matching properties
' marked XmlIgnore so that each value is written only once. Reference-typed properties create an
' empty object the first time they are read. Value-typed properties set a companion Specified flag
' when assigned, and the serializer consults that flag to decide whether to emit the element.
' Parameter_Type ties the records together by holding one RequestDetails_Type, while
' RecipientList_Type wraps a collection of recipient strings.
Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace SwiftNet

    ''' <summary>
    ''' Flat record of request details. Its public fields are the serialized form, and the
    ''' properties further down are the intended API. EditorBrowsable Advanced hides the raw fields
    ''' from IntelliSense unless advanced members are shown. XmlSerializer writes the elements in
    ''' the order the fields are declared, so moving a field changes the element order in the
    ''' output.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="RequestDetails_Type", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class RequestDetails_Type

        ''' <summary>
        ''' With IsNullable False, a field left as Nothing produces no RBAC element at all, rather
        ''' than an element marked xsi:nil. Reading the RBAC property fills this field, after which
        ''' an element is emitted.
        ''' </summary>
        <XmlElement(Type:=GetType(Any), ElementName:="RBAC", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __RBAC As Any
        ''' <summary>
        ''' DataType dateTime makes the serializer write this field in xsd:dateTime text form.
        ''' Whether it is written at all is controlled by __SwiftTimeSpecified.
        ''' </summary>
        <XmlElement(ElementName:="SwiftTime", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SwiftTime As DateTime
        ''' <summary>
        ''' XmlSerializer pairs a member with a Boolean named after it plus Specified, so this flag
        ''' controls whether __SwiftTime is written. When reading XML, the serializer sets the flag
        ''' to True if the element is present. Assigning __SwiftTime directly leaves the flag False,
        ''' and the value is then silently omitted.
        ''' </summary>
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SwiftTimeSpecified As Boolean
        <XmlElement(Type:=GetType(Any), ElementName:="NonRep", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __NonRep As Any
        ''' <summary>
        ''' String elements need no Specified flag. Nothing means the element is omitted, while an
        ''' empty string still produces an empty element.
        ''' </summary>
        <XmlElement(ElementName:="SNLId", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SNLId As String
        <XmlElement(ElementName:="SNLEP", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SNLEP As String
        <XmlElement(ElementName:="SnFSessionId", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SnFSessionId As String
        <XmlElement(ElementName:="SnFOutputSeq", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SnFOutputSeq As String
        <XmlElement(Type:=GetType(Any), ElementName:="SnFPDMHistory", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SnFPDMHistory As Any
        <XmlElement(ElementName:="DeliveryTime", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __DeliveryTime As DateTime
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __DeliveryTimeSpecified As Boolean
        <XmlElement(Type:=GetType(Any), ElementName:="SecSecuredData", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SecSecuredData As Any
        <XmlElement(Type:=GetType(Any), ElementName:="FileRequestE2EControl", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __FileRequestE2EControl As Any
        <XmlElement(ElementName:="MsgId", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __MsgId As String
        <XmlElement(ElementName:="CreationTime", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __CreationTime As DateTime
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __CreationTimeSpecified As Boolean
        <XmlElement(Type:=GetType(Any), ElementName:="PDIndication", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __PDIndication As Any
        <XmlElement(Type:=GetType(Any), ElementName:="FileRequestHeader", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __FileRequestHeader As Any
        <XmlElement(ElementName:="Requestor", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Requestor As String
        <XmlElement(ElementName:="Responder", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Responder As String
        <XmlElement(ElementName:="Service", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Service As String
        <XmlElement(ElementName:="RequestType", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __RequestType As String
        ''' <summary>
        ''' The enum value is written by its XmlEnum/member name. Because an enum always holds some
        ''' value, __PrioritySpecified is the only thing that keeps an unset priority out of the
        ''' XML.
        ''' </summary>
        <XmlElement(ElementName:="Priority", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Priority As PriorityCode
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __PrioritySpecified As Boolean
        <XmlElement(ElementName:="RequestRef", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __RequestRef As String
        <XmlElement(ElementName:="TransferRef", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TransferRef As String
        <XmlElement(ElementName:="TransferDescription", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TransferDescription As String
        <XmlElement(ElementName:="TransferInfo", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __TransferInfo As String
        ''' <summary>
        ''' TBoolean is serialized like the other value-typed members, so it too depends on a
        ''' Specified flag rather than on Nothing.
        ''' </summary>
        <XmlElement(ElementName:="PossibleDuplicate", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __PossibleDuplicate As TBoolean
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __PossibleDuplicateSpecified As Boolean
        <XmlElement(ElementName:="OrigTransferRef", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __OrigTransferRef As String
        <XmlElement(ElementName:="AckIndicator", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __AckIndicator As TBoolean
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __AckIndicatorSpecified As Boolean
        <XmlElement(ElementName:="AckResponder", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __AckResponder As String
        <XmlElement(ElementName:="AckRequestType", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __AckRequestType As String
        <XmlElement(ElementName:="LogicalName", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __LogicalName As String
        <XmlElement(ElementName:="FileDescription", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __FileDescription As String
        <XmlElement(ElementName:="FileInfo", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __FileInfo As String
        ''' <summary>
        ''' DataType decimal maps this field to xsd:decimal. An unassigned size of 0 is not written
        ''' unless __SizeSpecified is True.
        ''' </summary>
        <XmlElement(ElementName:="Size", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Size As Decimal
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SizeSpecified As Boolean
        <XmlElement(ElementName:="DigestAlgorithm", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __DigestAlgorithm As DigestAlgorithmCode
        <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __DigestAlgorithmSpecified As Boolean
        <XmlElement(ElementName:="DigestValue", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __DigestValue As String
        <XmlElement(Type:=GetType(Any), ElementName:="Copy", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Copy As Any
        <XmlElement(Type:=GetType(Any), ElementName:="SignatureList", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __SignatureList As Any
        ''' <summary>
        ''' Unlike the three dateTime fields, this one is held and written as plain text with no
        ''' date conversion, so callers must supply it already formatted.
        ''' </summary>
        <XmlElement(ElementName:="OverdueTime", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __OverdueTime As String
        <XmlElement(Type:=GetType(Any), ElementName:="DistributionInfo", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __DistributionInfo As Any

        ''' <summary>
        ''' Lazy getter: reading RBAC on a new instance creates an empty Any and stores it, so
        ''' merely inspecting the property makes the next serialization emit an RBAC element.
        ''' Assigning Nothing through the setter removes the element again.
        ''' </summary>
        <XmlIgnore()> _
        Public Property RBAC() As Any
            Get
                If Me.__RBAC Is Nothing Then
                    __RBAC = New Any
                End If
                Return Me.__RBAC
            End Get
            Set(ByVal value As Any)
                Me.__RBAC = value
            End Set
        End Property

        ''' <summary>
        ''' The setter stores the value and raises __SwiftTimeSpecified in one step. Assigning
        ''' through this property is therefore the normal way to get the time into the output.
        ''' Reading it never changes the flag.
        ''' </summary>
        <XmlIgnore()> _
        Public Property SwiftTime() As DateTime
            Get
                Return Me.__SwiftTime
            End Get
            Set(ByVal value As DateTime)
                Me.__SwiftTime = value
                Me.__SwiftTimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' UTC view of the same stored field. The getter converts with ToUniversalTime, which
        ''' treats a value of Unspecified kind as local time. The setter converts with ToLocalTime
        ''' and goes through SwiftTime, so the Specified flag is set as well. Example on a machine
        ''' at UTC+2: assigning 10:00 with Kind Utc stores 12:00 local, and reading SwiftTimeUtc
        ''' back gives 10:00.
        ''' </summary>
        <XmlIgnore()> _
        Public Property SwiftTimeUtc() As DateTime
            Get
                Return Me.__SwiftTime.ToUniversalTime
            End Get
            Set(ByVal value As DateTime)
                ' Routing through the SwiftTime property, rather than assigning the field, is what
                ' marks the value as specified. ToLocalTime treats an Unspecified-kind input as
                ' UTC.
                Me.SwiftTime = value.ToLocalTime
            End Set
        End Property

        <XmlIgnore()> _
        Public Property NonRep() As Any
            Get
                If Me.__NonRep Is Nothing Then
                    __NonRep = New Any
                End If
                Return Me.__NonRep
            End Get
            Set(ByVal value As Any)
                Me.__NonRep = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property SNLId() As String
            Get
                Return Me.__SNLId
            End Get
            Set(ByVal value As String)
                Me.__SNLId = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property SNLEP() As String
            Get
                Return Me.__SNLEP
            End Get
            Set(ByVal value As String)
                Me.__SNLEP = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property SnFSessionId() As String
            Get
                Return Me.__SnFSessionId
            End Get
            Set(ByVal value As String)
                Me.__SnFSessionId = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property SnFOutputSeq() As String
            Get
                Return Me.__SnFOutputSeq
            End Get
            Set(ByVal value As String)
                Me.__SnFOutputSeq = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property SnFPDMHistory() As Any
            Get
                If Me.__SnFPDMHistory Is Nothing Then
                    __SnFPDMHistory = New Any
                End If
                Return Me.__SnFPDMHistory
            End Get
            Set(ByVal value As Any)
                Me.__SnFPDMHistory = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as SwiftTime: the value is stored and __DeliveryTimeSpecified is raised
        ''' together, so only assigned delivery times reach the XML.
        ''' </summary>
        <XmlIgnore()> _
        Public Property DeliveryTime() As DateTime
            Get
                Return Me.__DeliveryTime
            End Get
            Set(ByVal value As DateTime)
                Me.__DeliveryTime = value
                Me.__DeliveryTimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Converts on each access in the same way as SwiftTimeUtc. Only the local-time value is
        ''' stored, so no UTC copy needs to be kept in sync.
        ''' </summary>
        <XmlIgnore()> _
        Public Property DeliveryTimeUtc() As DateTime
            Get
                Return Me.__DeliveryTime.ToUniversalTime
            End Get
            Set(ByVal value As DateTime)
                Me.DeliveryTime = value.ToLocalTime
            End Set
        End Property

        <XmlIgnore()> _
        Public Property SecSecuredData() As Any
            Get
                If Me.__SecSecuredData Is Nothing Then
                    __SecSecuredData = New Any
                End If
                Return Me.__SecSecuredData
            End Get
            Set(ByVal value As Any)
                Me.__SecSecuredData = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property FileRequestE2EControl() As Any
            Get
                If Me.__FileRequestE2EControl Is Nothing Then
                    __FileRequestE2EControl = New Any
                End If
                Return Me.__FileRequestE2EControl
            End Get
            Set(ByVal value As Any)
                Me.__FileRequestE2EControl = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property MsgId() As String
            Get
                Return Me.__MsgId
            End Get
            Set(ByVal value As String)
                Me.__MsgId = value
            End Set
        End Property

        ''' <summary>
        ''' Same store-and-flag pattern. The value placed in the field by the constructor is not
        ''' flagged, so it is not serialized until this setter is used.
        ''' </summary>
        <XmlIgnore()> _
        Public Property CreationTime() As DateTime
            Get
                Return Me.__CreationTime
            End Get
            Set(ByVal value As DateTime)
                Me.__CreationTime = value
                Me.__CreationTimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Reads back through ToUniversalTime and writes through CreationTime after ToLocalTime, so
        ''' a set here also raises __CreationTimeSpecified.
        ''' </summary>
        <XmlIgnore()> _
        Public Property CreationTimeUtc() As DateTime
            Get
                Return Me.__CreationTime.ToUniversalTime
            End Get
            Set(ByVal value As DateTime)
                Me.CreationTime = value.ToLocalTime
            End Set
        End Property

        <XmlIgnore()> _
        Public Property PDIndication() As Any
            Get
                If Me.__PDIndication Is Nothing Then
                    __PDIndication = New Any
                End If
                Return Me.__PDIndication
            End Get
            Set(ByVal value As Any)
                Me.__PDIndication = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property FileRequestHeader() As Any
            Get
                If Me.__FileRequestHeader Is Nothing Then
                    __FileRequestHeader = New Any
                End If
                Return Me.__FileRequestHeader
            End Get
            Set(ByVal value As Any)
                Me.__FileRequestHeader = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Requestor() As String
            Get
                Return Me.__Requestor
            End Get
            Set(ByVal value As String)
                Me.__Requestor = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Responder() As String
            Get
                Return Me.__Responder
            End Get
            Set(ByVal value As String)
                Me.__Responder = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Service() As String
            Get
                Return Me.__Service
            End Get
            Set(ByVal value As String)
                Me.__Service = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property RequestType() As String
            Get
                Return Me.__RequestType
            End Get
            Set(ByVal value As String)
                Me.__RequestType = value
            End Set
        End Property

        ''' <summary>
        ''' Setting any PriorityCode value, including the enum's default, marks the element as
        ''' present. No setter here clears the flag once it is raised, so that has to be done
        ''' through __PrioritySpecified.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Priority() As PriorityCode
            Get
                Return Me.__Priority
            End Get
            Set(ByVal value As PriorityCode)
                Me.__Priority = value
                Me.__PrioritySpecified = True
            End Set
        End Property

        <XmlIgnore()> _
        Public Property RequestRef() As String
            Get
                Return Me.__RequestRef
            End Get
            Set(ByVal value As String)
                Me.__RequestRef = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TransferRef() As String
            Get
                Return Me.__TransferRef
            End Get
            Set(ByVal value As String)
                Me.__TransferRef = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TransferDescription() As String
            Get
                Return Me.__TransferDescription
            End Get
            Set(ByVal value As String)
                Me.__TransferDescription = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TransferInfo() As String
            Get
                Return Me.__TransferInfo
            End Get
            Set(ByVal value As String)
                Me.__TransferInfo = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning either TBoolean value makes PossibleDuplicate appear in the output. Leaving
        ''' the property untouched omits the element entirely.
        ''' </summary>
        <XmlIgnore()> _
        Public Property PossibleDuplicate() As TBoolean
            Get
                Return Me.__PossibleDuplicate
            End Get
            Set(ByVal value As TBoolean)
                Me.__PossibleDuplicate = value
                Me.__PossibleDuplicateSpecified = True
            End Set
        End Property

        <XmlIgnore()> _
        Public Property OrigTransferRef() As String
            Get
                Return Me.__OrigTransferRef
            End Get
            Set(ByVal value As String)
                Me.__OrigTransferRef = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same rule as PossibleDuplicate: the element is written only after this
        ''' setter has run, or after deserialization has found it.
        ''' </summary>
        <XmlIgnore()> _
        Public Property AckIndicator() As TBoolean
            Get
                Return Me.__AckIndicator
            End Get
            Set(ByVal value As TBoolean)
                Me.__AckIndicator = value
                Me.__AckIndicatorSpecified = True
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AckResponder() As String
            Get
                Return Me.__AckResponder
            End Get
            Set(ByVal value As String)
                Me.__AckResponder = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AckRequestType() As String
            Get
                Return Me.__AckRequestType
            End Get
            Set(ByVal value As String)
                Me.__AckRequestType = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property LogicalName() As String
            Get
                Return Me.__LogicalName
            End Get
            Set(ByVal value As String)
                Me.__LogicalName = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property FileDescription() As String
            Get
                Return Me.__FileDescription
            End Get
            Set(ByVal value As String)
                Me.__FileDescription = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property FileInfo() As String
            Get
                Return Me.__FileInfo
            End Get
            Set(ByVal value As String)
                Me.__FileInfo = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning 0 still raises __SizeSpecified, so an explicit zero is written, while an
        ''' untouched Size is left out.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Size() As Decimal
            Get
                Return Me.__Size
            End Get
            Set(ByVal value As Decimal)
                Me.__Size = value
                Me.__SizeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Store-and-flag setter for the enum element. The value is written by its enum name only
        ''' once it has been assigned.
        ''' </summary>
        <XmlIgnore()> _
        Public Property DigestAlgorithm() As DigestAlgorithmCode
            Get
                Return Me.__DigestAlgorithm
            End Get
            Set(ByVal value As DigestAlgorithmCode)
                Me.__DigestAlgorithm = value
                Me.__DigestAlgorithmSpecified = True
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DigestValue() As String
            Get
                Return Me.__DigestValue
            End Get
            Set(ByVal value As String)
                Me.__DigestValue = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other Any-typed properties, this getter creates the child object on first read,
        ''' which makes a Copy element appear when serializing.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Copy() As Any
            Get
                If Me.__Copy Is Nothing Then
                    __Copy = New Any
                End If
                Return Me.__Copy
            End Get
            Set(ByVal value As Any)
                Me.__Copy = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property SignatureList() As Any
            Get
                If Me.__SignatureList Is Nothing Then
                    __SignatureList = New Any
                End If
                Return Me.__SignatureList
            End Get
            Set(ByVal value As Any)
                Me.__SignatureList = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property OverdueTime() As String
            Get
                Return Me.__OverdueTime
            End Get
            Set(ByVal value As String)
                Me.__OverdueTime = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DistributionInfo() As Any
            Get
                If Me.__DistributionInfo Is Nothing Then
                    __DistributionInfo = New Any
                End If
                Return Me.__DistributionInfo
            End Get
            Set(ByVal value As Any)
                Me.__DistributionInfo = value
            End Set
        End Property

        ''' <summary>
        ''' Stamps all three time fields with the current local time but leaves every Specified flag
        ''' False. A fresh instance therefore serializes with no time elements, while the properties
        ''' still read as now rather than DateTime.MinValue.
        ''' </summary>
        Public Sub New()
            __SwiftTime = DateTime.Now
            __DeliveryTime = DateTime.Now
            __CreationTime = DateTime.Now
        End Sub
    End Class

    ''' <summary>
    ''' List wrapper that exposes the recipient strings through Add, Item, Count, Clear, Remove and
    ''' enumeration. Every member forwards to the RecipientDNCollection property, which creates the
    ''' underlying collection on demand.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="RecipientList_Type", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class RecipientList_Type
        ''' <summary>
        ''' XmlElement on a collection field makes the serializer write each string as its own
        ''' RecipientDN element directly inside the parent, with no wrapping element. An empty or
        ''' Nothing collection produces no RecipientDN elements.
        ''' </summary>
        <XmlElement(Type:=GetType(String), ElementName:="RecipientDN", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __RecipientDNCollection As RecipientDNCollection

        ''' <summary>
        ''' DispId -4 is the COM DISPID_NEWENUM slot, which lets COM and late-bound For Each callers
        ''' enumerate the list. Enumerating goes through the lazy property, so a new instance yields
        ''' an empty enumerator instead of failing.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(-4)> _
        Public Function GetEnumerator() As System.Collections.IEnumerator
            Return Me.RecipientDNCollection.GetEnumerator
        End Function

        ''' <summary>
        ''' Returns whatever RecipientDNCollection.Add returns. Whether duplicates or Nothing are
        ''' accepted is decided by that collection.
        ''' </summary>
        Public Function Add(ByVal obj As String) As String
            Return RecipientDNCollection.Add(obj)
        End Function

        ''' <summary>
        ''' Default property, so callers can write list(i). It forwards the index unchanged, so the
        ''' valid range and the out-of-range behaviour are those of RecipientDNCollection.Item.
        ''' </summary>
        <XmlIgnore()> _
        Default Public ReadOnly Property Item(ByVal index As Integer) As String
            Get
                Return RecipientDNCollection.Item(index)
            End Get
        End Property

        ''' <summary>
        ''' Reading Count on a new instance creates the empty collection as a side effect and
        ''' returns 0.
        ''' </summary>
        <XmlIgnore()> _
        Public ReadOnly Property Count() As Integer
            Get
                Return RecipientDNCollection.Count
            End Get
        End Property

        ''' <summary>
        ''' Empties the collection but keeps the same instance, so references obtained earlier from
        ''' RecipientDNCollection see the cleared list.
        ''' </summary>
        Public Sub Clear()
            RecipientDNCollection.Clear()
        End Sub

        ''' <summary>
        ''' Removes by position in two steps: the string at index is looked up, and then that value
        ''' is removed and returned. Because removal is by value, when the same string occurs more
        ''' than once, which entry goes is up to RecipientDNCollection.Remove.
        ''' </summary>
        Public Function Remove(ByVal index As Integer) As String
            Dim ___returnValue As String
            Dim obj As String
            obj = RecipientDNCollection.Item(index)
            ___returnValue = obj
            ' The string read above is passed, not the index, so this call resolves to the
            ' collection's value-based Remove.
            RecipientDNCollection.Remove(obj)
            Return ___returnValue
        End Function

        ''' <summary>
        ''' Value-based overload. An Integer argument binds to the index overload above instead, so
        ''' only non-Integer objects reach this one. CType applies VB conversion rules to reach a
        ''' String before removal.
        ''' </summary>
        Public Sub Remove(ByVal obj As Object)
            RecipientDNCollection.Remove(CType(obj, String))
        End Sub

        ''' <summary>
        ''' Lazy backing accessor that the list members rely on, which is why none of them checks
        ''' for Nothing. The setter replaces the whole collection, and setting Nothing is undone by
        ''' the next access.
        ''' </summary>
        <XmlIgnore()> _
        Public Property RecipientDNCollection() As RecipientDNCollection
            Get
                If Me.__RecipientDNCollection Is Nothing Then
                    __RecipientDNCollection = New RecipientDNCollection
                End If
                Return Me.__RecipientDNCollection
            End Get
            Set(ByVal value As RecipientDNCollection)
                Me.__RecipientDNCollection = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Top-level parameter record that holds three optional child elements. Each is serialized only
    ''' when its field is non-Nothing.
    ''' </summary>
    <Serializable(), _
     XmlType(TypeName:="Parameter_Type", [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class Parameter_Type
        ''' <summary>
        ''' Filled by reading the Signature property. Left as Nothing, the Signature element is
        ''' omitted from the output.
        ''' </summary>
        <XmlElement(Type:=GetType(Signature_Type), ElementName:="Signature", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Signature As Signature_Type
        <XmlElement(Type:=GetType(RequestDetails_Type), ElementName:="RequestDetails", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __RequestDetails As RequestDetails_Type
        <XmlElement(Type:=GetType(Overrides_Type), ElementName:="Overrides", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.param.1.0"), _
         EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public __Overrides As Overrides_Type

        ''' <summary>
        ''' Reading Signature creates an empty Signature_Type, so it will be serialized from then
        ''' on. Setting Nothing removes the element again.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Signature() As Signature_Type
            Get
                If Me.__Signature Is Nothing Then
                    __Signature = New Signature_Type
                End If
                Return Me.__Signature
            End Get
            Set(ByVal value As Signature_Type)
                Me.__Signature = value
            End Set
        End Property

        ''' <summary>
        ''' The first read builds a RequestDetails_Type, whose constructor stamps the time fields
        ''' without flagging them. An untouched details object therefore serializes with no time
        ''' elements.
        ''' </summary>
        <XmlIgnore()> _
        Public Property RequestDetails() As RequestDetails_Type
            Get
                If Me.__RequestDetails Is Nothing Then
                    __RequestDetails = New RequestDetails_Type
                End If
                Return Me.__RequestDetails
            End Get
            Set(ByVal value As RequestDetails_Type)
                Me.__RequestDetails = value
            End Set
        End Property

        ''' <summary>
        ''' The name is bracketed because Overrides is a Visual Basic keyword. The getter creates an
        ''' empty Overrides_Type on first read, in the same way as the other child properties.
        ''' </summary>
        <XmlIgnore()> _
        Public Property [Overrides]() As Overrides_Type
            Get
                If Me.__Overrides Is Nothing Then
                    __Overrides = New Overrides_Type
                End If
                Return Me.__Overrides
            End Get
            Set(ByVal value As Overrides_Type)
                Me.__Overrides = value
            End Set
        End Property

    End Class

End Namespace
