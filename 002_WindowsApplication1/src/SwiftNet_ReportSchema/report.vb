' Maps documents in the urn:swift:sag:xsd:fta.report.1.0 XML namespace onto objects for
' System.Xml.Serialization.XmlSerializer. Each class keeps its data in public double-underscore
' fields, and those fields carry the XmlElement attributes the serializer reads and writes. The
' matching properties are marked XmlIgnore, so they are only the programmatic API over the same
' fields. Getters of object-typed properties create an empty child the first time they are read,
' so callers can chain into nested details without null checks. Two classes wrap a string
' collection, delegating list operations to it. Option Strict Off lets this file use implicit
' narrowing conversions and late binding.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace SwiftNet_ReportSchema
    
    ''' <summary>
    ''' Holds the ThirdPartyDN strings of one CopyThirdPartyList element. Every list member (Add,
    ''' Item, Count, Clear, Remove, GetEnumerator) goes through the ThirdPartyDNCollection property
    ''' rather than the field, so the first call of any of them creates the empty collection.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CopyThirdPartyList_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CopyThirdPartyList_Type
        
        ''' <summary>
        ''' Because XmlElement names String as the item type, the serializer writes the collection's
        ''' strings as repeated ThirdPartyDN elements directly inside CopyThirdPartyList, with no
        ''' extra wrapper element. When the field is Nothing the element list is simply omitted,
        ''' since IsNullable is false.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(String), ElementName:="ThirdPartyDN", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __ThirdPartyDNCollection As SwiftNet.ThirdPartyDNCollection
        
        ''' <summary>
        ''' DispId -4 is the COM id for a new enumerator, so COM clients can walk the list with For
        ''' Each as well as .NET callers.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(-4)>  _
        Public Function GetEnumerator() As System.Collections.IEnumerator
            Return Me.ThirdPartyDNCollection.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Returns whatever the collection's Add returns for the appended string; the return value
        ''' is passed through unchanged.
        ''' </summary>
        Public Function Add(ByVal obj As String) As String
            Return Me.ThirdPartyDNCollection.Add(obj)
        End Function
        
        ''' <summary>
        ''' Default property, so a list can be indexed as list(0) instead of list.Item(0). XmlIgnore
        ''' keeps the indexer and Count out of the XML, which holds only the ThirdPartyDN elements.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Default Public ReadOnly Property [Item](ByVal index As Integer) As String
            Get
                Return Me.ThirdPartyDNCollection.Item(index)
            End Get
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.ThirdPartyDNCollection.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Empties the existing collection instead of replacing it, so any other reference to the
        ''' same collection object sees the cleared list too.
        ''' </summary>
        Public Sub Clear()
            Me.ThirdPartyDNCollection.Clear
        End Sub
        
        ''' <summary>
        ''' Looks up the string at index, then passes that string (not the position) to the
        ''' collection's Remove, and returns it. An out-of-range index fails on the Item lookup
        ''' before anything is removed.
        ''' </summary>
        Public Function Remove(ByVal index As Integer) As String
            Dim result As String
            Dim obj As String = Me.ThirdPartyDNCollection.Item(index)
            result = obj
            Me.ThirdPartyDNCollection.Remove(obj)
            Return result
        End Function
        
        ''' <summary>
        ''' Overload for removal by value: an Integer argument binds to the index overload above,
        ''' while a String such as "cn=x" binds here because String widens to Object.
        ''' </summary>
        Public Sub Remove(ByVal obj As Object)
            Me.ThirdPartyDNCollection.Remove(obj)
        End Sub
        
        ''' <summary>
        ''' Getter never returns Nothing: after the field is set to Nothing through the setter, the
        ''' next read creates a fresh empty collection.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ThirdPartyDNCollection() As SwiftNet.ThirdPartyDNCollection
            Get
                ' Lazy creation means a freshly deserialized object with no ThirdPartyDN elements
                ' still behaves as an empty list; it also means the field is non-null after any
                ' access, so the list is emitted if it later gains items.
                If (__ThirdPartyDNCollection Is Nothing) Then
                    __ThirdPartyDNCollection = New SwiftNet.ThirdPartyDNCollection
                End If
                Return __ThirdPartyDNCollection
            End Get
            Set
                __ThirdPartyDNCollection = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the details of a failed request: string fields for the parties, service and transfer
    ''' data, plus nested FileDetails, FileDistributionDetails and DynamicCopyDetails objects. Only
    ''' the FileDistribution flag has a presence marker; every other member is left out of the XML
    ''' exactly when its field is Nothing.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ErrorRequestDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class ErrorRequestDetails_Type
        
        ''' <summary>
        ''' Each string field maps to one qualified element of the report namespace; with IsNullable
        ''' false, a Nothing value makes the serializer skip the element rather than write xsi:nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Requestor", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Requestor As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Responder", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Responder As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Service", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Service As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="RequestType", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __RequestType As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Security", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Security As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="TransferDescription", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __TransferDescription As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="TransferInfo", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __TransferInfo As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="RequestReference", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __RequestReference As String
        
        ''' <summary>
        ''' Nested complex element; its content is defined by ErrorFileDetailsType, and it is
        ''' written only when the field holds an object.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(ErrorFileDetailsType), ElementName:="FileDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __FileDetails As ErrorFileDetailsType
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="HeaderInfo", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __HeaderInfo As String
        
        ''' <summary>
        ''' Kept as raw text (DataType string), so OverdueWarningDelay and OverdueTime are neither
        ''' parsed nor validated here; any format checking belongs to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="OverdueWarningDelay", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __OverdueWarningDelay As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="OverdueTime", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __OverdueTime As String
        
        ''' <summary>
        ''' Boolean value types can never be Nothing, so presence of the FileDistribution element is
        ''' governed by the companion __FileDistributionSpecified field instead.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="FileDistribution", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __FileDistribution As Boolean
        
        ''' <summary>
        ''' The serializer pairs this field with __FileDistribution by its name suffix Specified:
        ''' when False the FileDistribution element is omitted on output, and on input the
        ''' serializer sets it True when the element is present. XmlIgnore keeps the flag itself out
        ''' of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __FileDistributionSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(GetType(FileDistributionDetails_Type), ElementName:="FileDistributionDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __FileDistributionDetails As FileDistributionDetails_Type
        
        <System.Xml.Serialization.XmlElementAttribute(GetType(DynamicCopyDetails_Type), ElementName:="DynamicCopyDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __DynamicCopyDetails As DynamicCopyDetails_Type
        
        ''' <summary>
        ''' Plain pass-through to __Requestor; the string properties that follow all read and write
        ''' their field directly with no conversion or checks.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Requestor() As String
            Get
                Return __Requestor
            End Get
            Set
                __Requestor = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Responder() As String
            Get
                Return __Responder
            End Get
            Set
                __Responder = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Service() As String
            Get
                Return __Service
            End Get
            Set
                __Service = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RequestType() As String
            Get
                Return __RequestType
            End Get
            Set
                __RequestType = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Security() As String
            Get
                Return __Security
            End Get
            Set
                __Security = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TransferDescription() As String
            Get
                Return __TransferDescription
            End Get
            Set
                __TransferDescription = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TransferInfo() As String
            Get
                Return __TransferInfo
            End Get
            Set
                __TransferInfo = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RequestReference() As String
            Get
                Return __RequestReference
            End Get
            Set
                __RequestReference = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading this property on an object that has no FileDetails creates an empty
        ''' ErrorFileDetailsType and stores it, so the next serialization writes a FileDetails
        ''' element even if nothing was set inside it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FileDetails() As ErrorFileDetailsType
            Get
                If (__FileDetails Is Nothing) Then
                    __FileDetails = New ErrorFileDetailsType
                End If
                Return __FileDetails
            End Get
            Set
                __FileDetails = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property HeaderInfo() As String
            Get
                Return __HeaderInfo
            End Get
            Set
                __HeaderInfo = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OverdueWarningDelay() As String
            Get
                Return __OverdueWarningDelay
            End Get
            Set
                __OverdueWarningDelay = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OverdueTime() As String
            Get
                Return __OverdueTime
            End Get
            Set
                __OverdueTime = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reads return False both when the element was absent and when it was false; check
        ''' __FileDistributionSpecified to tell the two apart.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FileDistribution() As Boolean
            Get
                Return __FileDistribution
            End Get
            Set
                __FileDistribution = value
                ' Any assignment through the property, including False, marks the element present,
                ' so setting FileDistribution = False still emits the element with value false;
                ' only writing the field directly clears the flag.
                __FileDistributionSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Same lazy creation as FileDetails: a read alone adds an empty FileDistributionDetails
        ''' element to the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FileDistributionDetails() As FileDistributionDetails_Type
            Get
                If (__FileDistributionDetails Is Nothing) Then
                    __FileDistributionDetails = New FileDistributionDetails_Type
                End If
                Return __FileDistributionDetails
            End Get
            Set
                __FileDistributionDetails = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same lazy creation; the empty DynamicCopyDetails created here in turn lazily creates its
        ''' CopyThirdPartyList when that is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DynamicCopyDetails() As DynamicCopyDetails_Type
            Get
                If (__DynamicCopyDetails Is Nothing) Then
                    __DynamicCopyDetails = New DynamicCopyDetails_Type
                End If
                Return __DynamicCopyDetails
            End Get
            Set
                __DynamicCopyDetails = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same list wrapper as CopyThirdPartyList_Type, but over RecipientDN strings; every member
    ''' delegates through the RecipientDNCollection property, which creates the collection on first
    ''' use.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="RecipientList_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class RecipientList_Type
        
        ''' <summary>
        ''' Strings in this collection are written as repeated RecipientDN elements directly under
        ''' the RecipientList element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(String), ElementName:="RecipientDN", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __RecipientDNCollection As SwiftNet.RecipientDNCollection
        
        ''' <summary>
        ''' COM enumerator id, as in CopyThirdPartyList_Type, so COM clients can enumerate
        ''' recipients.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(-4)>  _
        Public Function GetEnumerator() As System.Collections.IEnumerator
            Return Me.RecipientDNCollection.GetEnumerator
        End Function
        
        Public Function Add(ByVal obj As String) As String
            Return Me.RecipientDNCollection.Add(obj)
        End Function
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Default Public ReadOnly Property [Item](ByVal index As Integer) As String
            Get
                Return Me.RecipientDNCollection.Item(index)
            End Get
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.RecipientDNCollection.Count
            End Get
        End Property
        
        Public Sub Clear()
            Me.RecipientDNCollection.Clear
        End Sub
        
        ''' <summary>
        ''' Fetches the string at index, removes that value from the collection, and returns it; an
        ''' invalid index throws from the Item lookup.
        ''' </summary>
        Public Function Remove(ByVal index As Integer) As String
            Dim result As String
            Dim obj As String = Me.RecipientDNCollection.Item(index)
            result = obj
            Me.RecipientDNCollection.Remove(obj)
            Return result
        End Function
        
        ''' <summary>
        ''' An Integer argument selects the index overload above; a String selects this one because
        ''' String widens to Object.
        ''' </summary>
        Public Sub Remove(ByVal obj As Object)
            Me.RecipientDNCollection.Remove(obj)
        End Sub
        
        ''' <summary>
        ''' Never yields Nothing; assigning Nothing just makes the next read build a new empty
        ''' collection.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RecipientDNCollection() As SwiftNet.RecipientDNCollection
            Get
                If (__RecipientDNCollection Is Nothing) Then
                    __RecipientDNCollection = New SwiftNet.RecipientDNCollection
                End If
                Return __RecipientDNCollection
            End Get
            Set
                __RecipientDNCollection = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs an AcceptStatus string with a MessagePayload of type Any. Only the payload getter
    ''' creates an object on read; AcceptStatus stays Nothing until assigned.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="YCopyNotifDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class YCopyNotifDetails_Type
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="AcceptStatus", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __AcceptStatus As String
        
        ''' <summary>
        ''' Nested payload element whose content is governed by the Any type; omitted from the XML
        ''' while the field is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(Any), ElementName:="MessagePayload", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __MessagePayload As Any
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AcceptStatus() As String
            Get
                Return __AcceptStatus
            End Get
            Set
                __AcceptStatus = value
            End Set
        End Property
        
        ''' <summary>
        ''' First read stores a new Any, so simply inspecting the payload makes it appear in later
        ''' serialized output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MessagePayload() As Any
            Get
                If (__MessagePayload Is Nothing) Then
                    __MessagePayload = New Any
                End If
                Return __MessagePayload
            End Get
            Set
                __MessagePayload = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds one overdue notice: the overdue time as raw text, a MessagePayload and a single
    ''' RecipientDN string, unlike RecipientList_Type, which holds many recipient names.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="OverdueDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class OverdueDetails_Type
        
        ''' <summary>
        ''' Stored as text without parsing; it maps to its own OverdueTime element in this type,
        ''' independent of the field of the same name in ErrorRequestDetails_Type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="OverdueTime", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __OverdueTime As String
        
        <System.Xml.Serialization.XmlElementAttribute(GetType(Any), ElementName:="MessagePayload", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __MessagePayload As Any
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="RecipientDN", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __RecipientDN As String
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OverdueTime() As String
            Get
                Return __OverdueTime
            End Get
            Set
                __OverdueTime = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lazily creates the payload on first read, as in YCopyNotifDetails_Type.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MessagePayload() As Any
            Get
                If (__MessagePayload Is Nothing) Then
                    __MessagePayload = New Any
                End If
                Return __MessagePayload
            End Get
            Set
                __MessagePayload = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RecipientDN() As String
            Get
                Return __RecipientDN
            End Get
            Set
                __RecipientDN = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper holding only the CopyThirdPartyList element, so the third-party names sit two levels
    ''' below DynamicCopyDetails.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DynamicCopyDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class DynamicCopyDetails_Type
        
        <System.Xml.Serialization.XmlElementAttribute(GetType(CopyThirdPartyList_Type), ElementName:="CopyThirdPartyList", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __CopyThirdPartyList As CopyThirdPartyList_Type
        
        ''' <summary>
        ''' Reading creates an empty CopyThirdPartyList_Type, so a caller can write
        ''' details.CopyThirdPartyList.Add(dn) on a fresh object without checks.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CopyThirdPartyList() As CopyThirdPartyList_Type
            Get
                If (__CopyThirdPartyList Is Nothing) Then
                    __CopyThirdPartyList = New CopyThirdPartyList_Type
                End If
                Return __CopyThirdPartyList
            End Get
            Set
                __CopyThirdPartyList = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups the Emission and Reception sub-elements; each is written only when its field is
    ''' non-null, so a report can carry either, both or neither.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="SnFDetails_Type", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class SnFDetails_Type
        
        <System.Xml.Serialization.XmlElementAttribute(GetType(SnFEmissionDetails_Type), ElementName:="Emission", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Emission As SnFEmissionDetails_Type
        
        <System.Xml.Serialization.XmlElementAttribute(GetType(SnFReceptionDetails_Type), ElementName:="Reception", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Reception As SnFReceptionDetails_Type
        
        ''' <summary>
        ''' First read creates an empty SnFEmissionDetails_Type, which from then on is serialized as
        ''' an Emission element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Emission() As SnFEmissionDetails_Type
            Get
                If (__Emission Is Nothing) Then
                    __Emission = New SnFEmissionDetails_Type
                End If
                Return __Emission
            End Get
            Set
                __Emission = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same lazy creation for Reception, adding a Reception element to later output once read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Reception() As SnFReceptionDetails_Type
            Get
                If (__Reception Is Nothing) Then
                    __Reception = New SnFReceptionDetails_Type
                End If
                Return __Reception
            End Get
            Set
                __Reception = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds a digest as an algorithm code plus its value text; Algorithm is an enum value type, so
    ''' it uses a Specified flag for presence while Value is omitted only when Nothing.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DigestType", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class DigestType
        
        ''' <summary>
        ''' Enum member serialized as the XML name of the DigestAlgorithmCode value; without
        ''' __AlgorithmSpecified set, the element is left out entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Algorithm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Algorithm As DigestAlgorithmCode
        
        ''' <summary>
        ''' Matched to __Algorithm by name: False means no Algorithm element is written, and the
        ''' serializer sets it True when reading a document that contains one.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __AlgorithmSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="Value", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.report.1.0"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public __Value As String
        
        ''' <summary>
        ''' Reading returns the enum's default when no algorithm was given, so check
        ''' __AlgorithmSpecified to know whether the value came from the data.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Algorithm() As DigestAlgorithmCode
            Get
                Return __Algorithm
            End Get
            Set
                __Algorithm = value
                ' Assigning any code, including the enum's default value, marks Algorithm as
                ' present for serialization.
                __AlgorithmSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Digest value kept as the text from the XML; no decoding or length check is done here.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Value() As String
            Get
                Return __Value
            End Get
            Set
                __Value = value
            End Set
        End Property
    End Class
    
End Namespace
