' Classes that XmlSerializer maps to and from the file-transfer report XML in the
' urn:swift:sag:xsd:fta.report.1.0 namespace, with Report as the document root and Report_Type
' branching into the success, delivery, authorisation-notification, error, overdue and recovery
' sections. Each class keeps its data in public double-underscore fields, which carry the XML
' mapping attributes, and exposes them through XmlIgnore'd properties so each value is written
' only once. Getters of class-typed properties create an empty child on first read, so a caller
' can set nested values without building the chain of objects first. Value-type members pair with
' a Specified flag that only the property setter raises, and the serializer uses that flag to
' decide whether the member appears. Because XmlSerializer omits a null field mapped with
' IsNullable false, a reference-type element is written only once its field is non-null.
Namespace SwiftNet_ReportSchema


''' <summary>
''' Names, size and digest of a file reported in an error; the string members have no default, while
''' Size and Digest are created on demand by their getters.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ErrorFileDetailsType
    
    ''' <summary>
    ''' XmlSerializer reads and writes this public field, not the property below. DataType string
    ''' with a qualified form puts the element in the report namespace, and a null value leaves the
    ''' element out because IsNullable is false.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PhysicalName", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __PhysicalName As String
    
    <System.Xml.Serialization.XmlElementAttribute("LogicalName", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __LogicalName As String
    
    <System.Xml.Serialization.XmlElementAttribute("FileDescription", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FileDescription As String
    
    <System.Xml.Serialization.XmlElementAttribute("FileInfo", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FileInfo As String
    
    ''' <summary>
    ''' Size is a MinZero, so it is written as a "Size" element whose text is a decimal and which
    ''' can carry a "unit" attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(MinZero), ElementName:="Size", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Size As MinZero
    
    ''' <summary>
    ''' Digest is written as a nested "Digest" element that holds the algorithm and value strings of
    ''' ErrorDigestType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ErrorDigestType), ElementName:="Digest", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Digest As ErrorDigestType
    
    ''' <summary>
    ''' The String properties pass straight through to their fields with no checks, so Nothing,
    ''' empty and duplicate values are stored as given.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property PhysicalName() As String
        Get
            Return Me.__PhysicalName
        End Get
        Set
            Me.__PhysicalName = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property LogicalName() As String
        Get
            Return Me.__LogicalName
        End Get
        Set
            Me.__LogicalName = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property FileDescription() As String
        Get
            Return Me.__FileDescription
        End Get
        Set
            Me.__FileDescription = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property FileInfo() As String
        Get
            Return Me.__FileInfo
        End Get
        Set
            Me.__FileInfo = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Size() As MinZero
        Get
            ' Reading Size on an object with no size creates an empty MinZero and stores it. After
            ' that the field is non-null, so a later serialization writes a Size element even if
            ' the caller only looked at the property. To test for presence, check __Size rather
            ' than Size.
            If (Me.__Size Is Nothing) Then
                Me.__Size = New MinZero
            End If
            Return Me.__Size
        End Get
        Set
            ' Assigning Nothing clears the element; the next read through the getter recreates an
            ' empty MinZero.
            Me.__Size = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Digest() As ErrorDigestType
        Get
            ' The same lazy creation as Size. A read alone makes an empty Digest element appear in
            ' the output.
            If (Me.__Digest Is Nothing) Then
                Me.__Digest = New ErrorDigestType
            End If
            Return Me.__Digest
        End Get
        Set
            Me.__Digest = value
        End Set
    End Property
End Class


''' <summary>
''' Distribution settings for a transferred file: a Boolean indicator whose presence in the XML is
''' tracked by a Specified flag, and a recipient list created on demand.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class FileDistributionDetails_Type
    
    ''' <summary>
    ''' A Boolean can never be Nothing, so IsNullable alone cannot leave this element out. The
    ''' companion Specified field below decides whether it is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PublicRecipientListInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __PublicRecipientListInd As Boolean
    
    ''' <summary>
    ''' XmlSerializer pairs this field with __PublicRecipientListInd because its name is that
    ''' member's name plus "Specified". When it is False the element is skipped on write, and when
    ''' reading the serializer sets it True if the element was present. XmlIgnore keeps the flag
    ''' itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __PublicRecipientListIndSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RecipientList_Type), ElementName:="RecipientList", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RecipientList As RecipientList_Type
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property PublicRecipientListInd() As Boolean
        Get
            Return Me.__PublicRecipientListInd
        End Get
        Set
            ' Writing to the field directly bypasses the flag; code that sets
            ' __PublicRecipientListInd must also set __PublicRecipientListIndSpecified or the
            ' value is not serialized.
            Me.__PublicRecipientListInd = value
            ' The flag is raised for any assigned value, so setting the property to False still
            ' writes the element with the value false. Only a fresh object, or one whose flag is
            ' cleared by hand, omits it.
            Me.__PublicRecipientListIndSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property RecipientList() As RecipientList_Type
        Get
            ' Lazy creation, as in the other class-typed getters. Reading RecipientList makes an
            ' empty RecipientList element part of the output from then on.
            If (Me.__RecipientList Is Nothing) Then
                Me.__RecipientList = New RecipientList_Type
            End If
            Return Me.__RecipientList
        End Get
        Set
            Me.__RecipientList = value
        End Set
    End Property
End Class


''' <summary>
''' Wraps a collection of Recovery_FileTransferDetails_type so the list can be indexed, counted,
''' enumerated and edited directly. Every member goes through the FileTransferDetailsCollection
''' property, so each one works on a new instance whose collection has not been created yet.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class Recovery_FileTransferList_type
    
    ''' <summary>
    ''' An XmlElement attribute on a collection-typed field makes the serializer write each item as
    ''' its own FileTransferDetails element directly inside this type, with no wrapping element. An
    ''' empty collection writes nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Recovery_FileTransferDetails_type), ElementName:="FileTransferDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FileTransferDetailsCollection As Recovery_FileTransferDetails_typeCollection
    
    ''' <summary>
    ''' DispId -4 is the COM DISPID_NEWENUM identifier, which lets COM clients and late-bound code
    ''' iterate the list with For Each.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(-4)>  _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        ' Enumerates the underlying collection, so changing the list while the enumeration is
        ' running depends on that collection's enumerator.
        Return Me.FileTransferDetailsCollection.GetEnumerator
    End Function
    
    Public Function Add(ByVal obj As Recovery_FileTransferDetails_type) As Recovery_FileTransferDetails_type
        ' Adds to the lazily created collection and hands back whatever its Add returns, so a
        ' caller can build the list without ever touching the collection property.
        Return Me.FileTransferDetailsCollection.Add(obj)
    End Function
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Default Public ReadOnly Property Item(ByVal index As Integer) As Recovery_FileTransferDetails_type
        Get
            ' Indexing goes straight to the collection, so any out-of-range index fails there; no
            ' bounds check is made here.
            Return Me.FileTransferDetailsCollection.Item(index)
        End Get
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public ReadOnly Property Count() As Integer
        Get
            ' On a fresh object this creates the empty collection before reporting 0; zero items
            ' still produce no XML elements.
            Return Me.FileTransferDetailsCollection.Count
        End Get
    End Property
    
    Public Sub Clear()
        Me.FileTransferDetailsCollection.Clear
    End Sub
    
    ''' <summary>
    ''' Removes by position in two steps: it first reads the item at that index, then asks the
    ''' collection to remove that same object.
    ''' </summary>
    Public Function Remove(ByVal index As Integer) As Recovery_FileTransferDetails_type
        Dim result As Recovery_FileTransferDetails_type = Nothing
        ' Reading the item first means an invalid index fails here, before anything is removed.
        Dim obj As Recovery_FileTransferDetails_type = Me.FileTransferDetailsCollection.Item(index)
        result = obj
        ' Removal is by reference to the object just read, not by index, so the result depends on
        ' how the collection's Remove matches objects.
        Me.FileTransferDetailsCollection.Remove(obj)
        ' Returns the removed item so the caller can keep or re-add it.
        Return result
    End Function
    
    ''' <summary>
    ''' This overload takes Object, so a caller passing an Integer may bind here instead of the
    ''' index overload, depending on how the call resolves.
    ''' </summary>
    Public Sub Remove(ByVal obj As Object)
        ' CType throws InvalidCastException when the argument is not a
        ' Recovery_FileTransferDetails_type; Nothing passes the cast and is handed on to the
        ' collection.
        Me.FileTransferDetailsCollection.Remove(CType(obj,Recovery_FileTransferDetails_type))
    End Sub
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property FileTransferDetailsCollection() As Recovery_FileTransferDetails_typeCollection
        Get
            ' Single point of lazy creation shared by Add, Item, Count, Clear, Remove and
            ' GetEnumerator, so none of them needs its own null check.
            If (Me.__FileTransferDetailsCollection Is Nothing) Then
                Me.__FileTransferDetailsCollection = New Recovery_FileTransferDetails_typeCollection
            End If
            Return Me.__FileTransferDetailsCollection
        End Get
        Set
            ' Replacing the collection swaps the whole list the other members work on. Assigning
            ' Nothing empties it, and the next access creates a new empty collection.
            Me.__FileTransferDetailsCollection = value
        End Set
    End Property
End Class


''' <summary>
''' Body of a report, with one optional element for each report kind. Nothing here stops several
''' kinds from being set at once; each non-null field is written as its own child element.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class Report_Type
    
    ''' <summary>
    ''' Each report-kind field maps to a differently named element (Success, Delivery, AuthNotif,
    ''' Error, Overdue, Recovery) with its own class. After deserialization, only the fields whose
    ''' elements were present are non-null.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(SuccessReport_Type), ElementName:="Success", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Success As SuccessReport_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DeliveryReport_Type), ElementName:="Delivery", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Delivery As DeliveryReport_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AuthNotifReport_Type), ElementName:="AuthNotif", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __AuthNotif As AuthNotifReport_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ErrorReport_Type), ElementName:="Error", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Error As ErrorReport_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Overdue_Type), ElementName:="Overdue", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Overdue As Overdue_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Recovery_Type), ElementName:="Recovery", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Recovery As Recovery_Type
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Success() As SuccessReport_Type
        Get
            ' Reading any of these getters creates that section if it is missing. For example,
            ' reading Success on a deserialized error report leaves a non-null empty Success,
            ' which is written on the next serialization. To find out which kind arrived, test the
            ' double-underscore fields for Nothing instead.
            If (Me.__Success Is Nothing) Then
                Me.__Success = New SuccessReport_Type
            End If
            Return Me.__Success
        End Get
        Set
            Me.__Success = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Delivery() As DeliveryReport_Type
        Get
            If (Me.__Delivery Is Nothing) Then
                Me.__Delivery = New DeliveryReport_Type
            End If
            Return Me.__Delivery
        End Get
        Set
            Me.__Delivery = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property AuthNotif() As AuthNotifReport_Type
        Get
            If (Me.__AuthNotif Is Nothing) Then
                Me.__AuthNotif = New AuthNotifReport_Type
            End If
            Return Me.__AuthNotif
        End Get
        Set
            Me.__AuthNotif = value
        End Set
    End Property
    
    ''' <summary>
    ''' Error is a Visual Basic keyword, so the property name must be bracketed; callers write
    ''' report.Error or report.[Error].
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property [Error]() As ErrorReport_Type
        Get
            If (Me.__Error Is Nothing) Then
                Me.__Error = New ErrorReport_Type
            End If
            Return Me.__Error
        End Get
        Set
            ' Setting a section to Nothing removes its element from the output, until a getter
            ' recreates it.
            Me.__Error = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Overdue() As Overdue_Type
        Get
            If (Me.__Overdue Is Nothing) Then
                Me.__Overdue = New Overdue_Type
            End If
            Return Me.__Overdue
        End Get
        Set
            Me.__Overdue = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Recovery() As Recovery_Type
        Get
            If (Me.__Recovery Is Nothing) Then
                Me.__Recovery = New Recovery_Type
            End If
            Return Me.__Recovery
        End Get
        Set
            Me.__Recovery = value
        End Set
    End Property
End Class


''' <summary>
''' Content of an Error report: request, transfer, store-and-forward, error and application details,
''' each optional and each created on first read through its property.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ErrorReport_Type
    
    ''' <summary>
    ''' Uses ErrorRequestDetails_Type and ErrorTransferDetails_Type, not the RequestDetails_Type and
    ''' TransferDetails_Type used by the delivery and overdue reports. The element names match, but
    ''' the mapped classes differ, so values cannot be copied between report kinds by assigning
    ''' objects.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ErrorRequestDetails_Type), ElementName:="RequestDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RequestDetails As ErrorRequestDetails_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ErrorTransferDetails_Type), ElementName:="TransferDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __TransferDetails As ErrorTransferDetails_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(SnFDetails_Type), ElementName:="SnFDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __SnFDetails As SnFDetails_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ErrorDetails_Type), ElementName:="ErrorDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ErrorDetails As ErrorDetails_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ApplicationDetails_Type), ElementName:="ApplicationDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ApplicationDetails As ApplicationDetails_Type
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property RequestDetails() As ErrorRequestDetails_Type
        Get
            ' The same lazy-creation rule as the other getters: after any read, an empty
            ' RequestDetails element is written.
            If (Me.__RequestDetails Is Nothing) Then
                Me.__RequestDetails = New ErrorRequestDetails_Type
            End If
            Return Me.__RequestDetails
        End Get
        Set
            Me.__RequestDetails = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property TransferDetails() As ErrorTransferDetails_Type
        Get
            If (Me.__TransferDetails Is Nothing) Then
                Me.__TransferDetails = New ErrorTransferDetails_Type
            End If
            Return Me.__TransferDetails
        End Get
        Set
            Me.__TransferDetails = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property SnFDetails() As SnFDetails_Type
        Get
            ' A store-and-forward section is created just by reading it, so only read this on
            ' error reports that should carry one, or check __SnFDetails first.
            If (Me.__SnFDetails Is Nothing) Then
                Me.__SnFDetails = New SnFDetails_Type
            End If
            Return Me.__SnFDetails
        End Get
        Set
            Me.__SnFDetails = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ErrorDetails() As ErrorDetails_Type
        Get
            ' ErrorDetails is created empty on first read. Callers filling it in can chain
            ' property reads without creating the child object themselves.
            If (Me.__ErrorDetails Is Nothing) Then
                Me.__ErrorDetails = New ErrorDetails_Type
            End If
            Return Me.__ErrorDetails
        End Get
        Set
            Me.__ErrorDetails = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ApplicationDetails() As ApplicationDetails_Type
        Get
            ' ApplicationDetails follows the same pattern; assign Nothing after a stray read to
            ' keep the element out of the XML.
            If (Me.__ApplicationDetails Is Nothing) Then
                Me.__ApplicationDetails = New ApplicationDetails_Type
            End If
            Return Me.__ApplicationDetails
        End Get
        Set
            Me.__ApplicationDetails = value
        End Set
    End Property
End Class


''' <summary>
''' Content of a Delivery report: shared request details, a delivery-specific transfer details type,
''' and delivery details, each created on demand.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class DeliveryReport_Type
    
    ''' <summary>
    ''' RequestDetails_Type is the same class used by Overdue_Type, so a request-details object
    ''' built for one of these report kinds can be assigned to the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RequestDetails_Type), ElementName:="RequestDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RequestDetails As RequestDetails_Type
    
    ''' <summary>
    ''' The transfer details here use DeliveryTransferDetails_Type, distinct from the error and
    ''' overdue variants.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DeliveryTransferDetails_Type), ElementName:="TransferDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __TransferDetails As DeliveryTransferDetails_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DeliveryDetails_Type), ElementName:="DeliveryDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __DeliveryDetails As DeliveryDetails_Type
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property RequestDetails() As RequestDetails_Type
        Get
            If (Me.__RequestDetails Is Nothing) Then
                Me.__RequestDetails = New RequestDetails_Type
            End If
            Return Me.__RequestDetails
        End Get
        Set
            Me.__RequestDetails = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property TransferDetails() As DeliveryTransferDetails_Type
        Get
            ' Reading TransferDetails on a delivery report that lacked one leaves an empty element
            ' in later output.
            If (Me.__TransferDetails Is Nothing) Then
                Me.__TransferDetails = New DeliveryTransferDetails_Type
            End If
            Return Me.__TransferDetails
        End Get
        Set
            Me.__TransferDetails = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property DeliveryDetails() As DeliveryDetails_Type
        Get
            ' DeliveryDetails is created on first read, like every class-typed member in this
            ' file.
            If (Me.__DeliveryDetails Is Nothing) Then
                Me.__DeliveryDetails = New DeliveryDetails_Type
            End If
            Return Me.__DeliveryDetails
        End Get
        Set
            Me.__DeliveryDetails = value
        End Set
    End Property
End Class


''' <summary>
''' Digest of a file named in an error report, as two plain strings with no parsing or validation.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ErrorDigestType
    
    <System.Xml.Serialization.XmlElementAttribute("Algorithm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Algorithm As String
    
    ''' <summary>
    ''' The digest value is kept as a string exactly as read from or written to the XML; no encoding
    ''' or length check is applied here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Value", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Value As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Algorithm() As String
        Get
            Return Me.__Algorithm
        End Get
        Set
            Me.__Algorithm = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Value() As String
        Get
            Return Me.__Value
        End Get
        Set
            ' Both setters store the value unchanged. Nothing is compared with Algorithm or
            ' checked for format, so mismatched pairs serialize as given.
            Me.__Value = value
        End Set
    End Property
End Class


''' <summary>
''' Store-and-forward reception fields, all strings with no defaults. Any member left as Nothing is
''' simply omitted from the XML, so no Specified flags are needed.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class SnFReceptionDetails_Type
    
    <System.Xml.Serialization.XmlElementAttribute("Queue", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Queue As String
    
    <System.Xml.Serialization.XmlElementAttribute("SnFSessionId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __SnFSessionId As String
    
    ''' <summary>
    ''' The output sequence is held as text, so ordering or arithmetic on it needs an explicit
    ''' conversion by the caller.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SnFOutputSeq", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __SnFOutputSeq As String
    
    <System.Xml.Serialization.XmlElementAttribute("StoredTransferRef", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __StoredTransferRef As String
    
    <System.Xml.Serialization.XmlElementAttribute("CopyType", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __CopyType As String
    
    ''' <summary>
    ''' The indicator is a string, not a Boolean, so whatever text is assigned is written verbatim
    ''' and no Specified flag is involved.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AuthNotifInd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __AuthNotifInd As String
    
    ''' <summary>
    ''' Reference fields like this and StoredTransferRef are passed through unchanged; matching them
    ''' against other reports is left to the caller.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrigSnFRef", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OrigSnFRef As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Queue() As String
        Get
            Return Me.__Queue
        End Get
        Set
            Me.__Queue = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property SnFSessionId() As String
        Get
            Return Me.__SnFSessionId
        End Get
        Set
            Me.__SnFSessionId = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property SnFOutputSeq() As String
        Get
            Return Me.__SnFOutputSeq
        End Get
        Set
            Me.__SnFOutputSeq = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property StoredTransferRef() As String
        Get
            Return Me.__StoredTransferRef
        End Get
        Set
            Me.__StoredTransferRef = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property CopyType() As String
        Get
            Return Me.__CopyType
        End Get
        Set
            Me.__CopyType = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property AuthNotifInd() As String
        Get
            Return Me.__AuthNotifInd
        End Get
        Set
            Me.__AuthNotifInd = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OrigSnFRef() As String
        Get
            Return Me.__OrigSnFRef
        End Get
        Set
            Me.__OrigSnFRef = value
        End Set
    End Property
End Class


''' <summary>
''' A decimal quantity written as element text with an optional "unit" attribute. This is the type
''' behind ErrorFileDetailsType.Size.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class MinZero
    
    ''' <summary>
    ''' Mapped as an XML attribute named "unit" on the enclosing element, rather than as a child
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("unit"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __unit As UnitCode
    
    ''' <summary>
    ''' Companion of __unit by the name-plus-Specified convention. The unit attribute is written
    ''' only while this is True, and the serializer sets it when an attribute is read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __unitSpecified As Boolean
    
    ''' <summary>
    ''' XmlText puts the decimal directly inside the element as its text, so a Size of 1024
    ''' serializes as the number 1024 between the Size tags.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="decimal"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __Value As Decimal
    
    ''' <summary>
    ''' Records whether Value was assigned through its property. A fresh object holds 0 with this
    ''' flag False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __ValueSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property unit() As UnitCode
        Get
            Return Me.__unit
        End Get
        Set
            ' Setting unit through the property always marks it as present, so the attribute is
            ' written even for the enum's default value. Writing __unit directly leaves the flag
            ' unchanged.
            Me.__unit = value
            Me.__unitSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Value() As Decimal
        Get
            Return Me.__Value
        End Get
        Set
            ' As with unit, the property setter raises the flag, while direct writes to __Value do
            ' not.
            Me.__Value = value
            Me.__ValueSpecified = true
        End Set
    End Property
End Class


''' <summary>
''' Content of an Overdue report: shared request details, generic transfer details and overdue
''' details, each created on first read.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class Overdue_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RequestDetails_Type), ElementName:="RequestDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __RequestDetails As RequestDetails_Type
    
    ''' <summary>
    ''' TransferDetails_Type here differs from the error and delivery transfer types, although all
    ''' three use the element name TransferDetails.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransferDetails_Type), ElementName:="TransferDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __TransferDetails As TransferDetails_Type
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(OverdueDetails_Type), ElementName:="OverdueDetails", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __OverdueDetails As OverdueDetails_Type
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property RequestDetails() As RequestDetails_Type
        Get
            If (Me.__RequestDetails Is Nothing) Then
                Me.__RequestDetails = New RequestDetails_Type
            End If
            Return Me.__RequestDetails
        End Get
        Set
            Me.__RequestDetails = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property TransferDetails() As TransferDetails_Type
        Get
            ' Reading this getter creates an empty TransferDetails that will be written from then
            ' on.
            If (Me.__TransferDetails Is Nothing) Then
                Me.__TransferDetails = New TransferDetails_Type
            End If
            Return Me.__TransferDetails
        End Get
        Set
            Me.__TransferDetails = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property OverdueDetails() As OverdueDetails_Type
        Get
            ' OverdueDetails follows the same lazy-creation rule; check __OverdueDetails to see
            ' whether the element was actually received.
            If (Me.__OverdueDetails Is Nothing) Then
                Me.__OverdueDetails = New OverdueDetails_Type
            End If
            Return Me.__OverdueDetails
        End Get
        Set
            Me.__OverdueDetails = value
        End Set
    End Property
End Class


''' <summary>
''' Root of the document: XmlRoot names the top element "Report" in the report namespace, and it
''' adds nothing to Report_Type. Build XmlSerializer with GetType(Report) so the root element name
''' and namespace are applied; the members come from the inherited Report_Type.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="Report", [Namespace]:="urn:swift:sag:xsd:fta.report.1.0", IsNullable:=false)>  _
Public Class Report
    Inherits Report_Type
End Class
End Namespace
