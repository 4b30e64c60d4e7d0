' Maps the H003 request and response messages onto classes that XmlSerializer can write and read.
' Each class keeps its XML content in public Obj_ fields that carry the mapping attributes, and
' exposes XmlIgnore properties over them so nothing is emitted twice. A request is built by
' walking ebicsRequest.header and body, whose getters create missing children on first read, and
' Serialize then writes the tree to a UTF-8 file. A response string goes the other way through
' ebicsResponse.Deserialize, which returns a fresh tree or Nothing. The boolean authenticate
' attributes appear only once their setter has run, through the paired Specified fields, and the
' short classes near the end bind an XmlRoot element name to an inherited type without adding
' members.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Imports System.Data
Imports System.Windows.Forms

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="ebicsRequest", [Namespace]:="http://www.ebics.org/H003", IsNullable:=False)> _
Public Class ebicsRequest
    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Version", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Version As String = "H003"

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Revision", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="positiveInteger", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Revision As String = "1"
    ''' <remarks/>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsRequestheader), ElementName:="header", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_header As ebicsRequestheader
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AuthSignature), ElementName:="AuthSignature", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_AuthSignature As AuthSignature
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsRequestbody), ElementName:="body", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_body As ebicsRequestbody
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Version() As String
        Get
            ' Obj_Version starts as H003, so a newly built request writes that Version attribute
            ' unless this setter replaces it; setting Nothing drops the attribute, because
            ' XmlSerializer skips a null string attribute field.
            Return Me.Obj_Version
        End Get
        Set(ByVal value As String)
            Me.Obj_Version = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Revision() As String
        Get
            ' Revision is held as a string but mapped with the positiveInteger data type, so the
            ' default "1" fits and any replacement has to stay a whole number above zero to match
            ' that type.
            Return Me.Obj_Revision
        End Get
        Set(ByVal value As String)
            Me.Obj_Revision = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property header() As ebicsRequestheader
        Get
            ' Reading header creates an empty ebicsRequestheader when none is set, so chains such
            ' as header.static.something never meet Nothing; the side effect is that a mere read
            ' makes the field non-null, and Serialize then writes the element.
            If Me.Obj_header Is Nothing Then
                Me.Obj_header = New ebicsRequestheader
            End If
            Return Me.Obj_header
        End Get
        Set(ByVal value As ebicsRequestheader)
            ' Assigning Nothing leaves the header element out of the output, but the next read
            ' through the getter recreates an empty one.
            Me.Obj_header = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AuthSignature() As AuthSignature
        Get
            ' The first read builds an empty AuthSignature whose content comes from its inherited
            ' signature type; until something fills it, Serialize writes it as an empty element.
            If Me.Obj_AuthSignature Is Nothing Then
                Me.Obj_AuthSignature = New AuthSignature
            End If
            Return Me.Obj_AuthSignature
        End Get
        Set(ByVal value As AuthSignature)
            Me.Obj_AuthSignature = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property body() As ebicsRequestbody
        Get
            ' Body is created on demand too; what ends up inside it depends on which of its four
            ' optional children the caller has read or assigned, since each of those getters also
            ' creates its child on read.
            If Me.Obj_body Is Nothing Then
                Me.Obj_body = New ebicsRequestbody
            End If
            Return Me.Obj_body
        End Get
        Set(ByVal value As ebicsRequestbody)
            Me.Obj_body = value
        End Set
    End Property

#Region "Methode"
    ''' <summary>
    ''' Writes this request as XML to the path strfichierXMLCible, replacing any existing file
    ''' because the append flag is False. Failures are not returned: they go to
    ''' GestionExceptionEBICS with code 61099 and the exception text, and the Sub just ends, so the
    ''' caller cannot tell from the call alone whether the file was produced.
    ''' </summary>
    Public Sub Serialize(ByVal strfichierXMLCible As String)
        '-----------------------------------------------------------------------
        Dim serialiser As XmlSerializer
        Dim SW As StreamWriter = Nothing
        Dim xmlNS As XmlSerializerNamespaces
        '-----------------------------------------------------------------------

        xmlNS = New XmlSerializerNamespaces
        ' The namespace list gives the signature-namespace elements the ds prefix; because a
        ' custom list is passed, XmlSerializer also stops adding its default xsi and xsd
        ' declarations to the root.
        xmlNS.Add("ds", "http://www.w3.org/2000/09/xmldsig#")

        Try
            ' The serializer is built for ebicsRequest on each call, and its mapping covers every
            ' class reachable from the fields, so a bad mapping attribute anywhere in the tree
            ' raises InvalidOperationException here and lands in the Catch.
            serialiser = New XmlSerializer(GetType(ebicsRequest))
            ' Encoding.UTF8 makes the writer start the file with a UTF-8 byte order mark, and the
            ' XML declaration the serializer writes names the same encoding.
            SW = New StreamWriter(strfichierXMLCible, False, System.Text.Encoding.UTF8)
            ' The walk covers the public fields only: null element fields are skipped, each
            ' authenticate attribute is written only where its Specified field is True, and
            ' AnyAttr entries are added to the root as extra attributes.
            serialiser.Serialize(SW, Me, xmlNS)
            ' Closing flushes the buffered text to disk and releases the file; without it the
            ' output could stay incomplete and the file stay locked.
            SW.Close()
        Catch ex As Exception
            ' SW is still Nothing when the failure came from building the serializer or opening
            ' the file, which is why it is checked before closing.
            If Not SW Is Nothing Then SW.Close()
            ' Deserialize reports with the same code 61099, so only the message text tells a
            ' request failure from a response failure.
            GestionExceptionEBICS(61099, "Erreur generation ebics_request (phase serialize)." & vbNewLine & ex.Message)
            Exit Sub
        End Try
    End Sub
#End Region
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="ebicsRequestheader", [Namespace]:="http://www.ebics.org/H003")> _
Public Class ebicsRequestheader
    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(StaticHeaderType), ElementName:="static", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_static As StaticHeaderType
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(MutableHeaderType), ElementName:="mutable", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_mutable As MutableHeaderType
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property authenticate() As Boolean
        Get
            ' Returns False both when the attribute was never set and when it was set to False;
            ' Obj_authenticateSpecified is the only way to tell these apart.
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            ' XmlSerializer pairs a field with the boolean field whose name adds Specified, so
            ' raising that flag here is what makes the authenticate attribute appear; assigning
            ' Obj_authenticate directly without the flag leaves it out of the XML.
            Me.Obj_authenticate = value
            Me.Obj_authenticateSpecified = True
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [static]() As StaticHeaderType
        Get
            ' Only the header parts that are read or assigned become non-null, so a header whose
            ' mutable part was never touched is written with the static element alone.
            If Me.Obj_static Is Nothing Then
                Me.Obj_static = New StaticHeaderType
            End If
            Return Me.Obj_static
        End Get
        Set(ByVal value As StaticHeaderType)
            Me.Obj_static = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property mutable() As MutableHeaderType
        Get
            If Me.Obj_mutable Is Nothing Then
                Me.Obj_mutable = New MutableHeaderType
            End If
            Return Me.Obj_mutable
        End Get
        Set(ByVal value As MutableHeaderType)
            Me.Obj_mutable = value
        End Set
    End Property
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="ebicsRequestbody", [Namespace]:="http://www.ebics.org/H003")> _
Public Class ebicsRequestbody
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(X509Data), ElementName:="X509Data", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_X509Data As X509Data
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsRequestbodyPreValidation), ElementName:="PreValidation", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_PreValidation As ebicsRequestbodyPreValidation

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferRequestType), ElementName:="DataTransfer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_DataTransfer As DataTransferRequestType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransferReceipt), ElementName:="TransferReceipt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_TransferReceipt As TransferReceipt

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property X509Data() As X509Data
        Get
            ' X509Data is mapped in the XML signature namespace rather than H003, so with the
            ' prefix list from Serialize it comes out as ds:X509Data inside body.
            If Me.Obj_X509Data Is Nothing Then
                Me.Obj_X509Data = New X509Data
            End If
            Return Me.Obj_X509Data
        End Get
        Set(ByVal value As X509Data)
            Me.Obj_X509Data = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PreValidation() As ebicsRequestbodyPreValidation
        Get
            ' Reading PreValidation creates the subclass defined below, which adds its own
            ' authenticate attribute on top of PreValidationRequestType.
            If Me.Obj_PreValidation Is Nothing Then
                Me.Obj_PreValidation = New ebicsRequestbodyPreValidation
            End If
            Return Me.Obj_PreValidation
        End Get
        Set(ByVal value As ebicsRequestbodyPreValidation)
            Me.Obj_PreValidation = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DataTransfer() As DataTransferRequestType
        Get
            ' Like the other body children, reading DataTransfer is enough to make it appear in
            ' the request; code that only needs to know whether a transfer is present should test
            ' Obj_DataTransfer instead of this property.
            If Me.Obj_DataTransfer Is Nothing Then
                Me.Obj_DataTransfer = New DataTransferRequestType
            End If
            Return Me.Obj_DataTransfer
        End Get
        Set(ByVal value As DataTransferRequestType)
            Me.Obj_DataTransfer = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TransferReceipt() As TransferReceipt
        Get
            ' Returns the TransferReceipt wrapper from this file, not the bare
            ' TransferReceiptRequestType, so the receipt can carry an authenticate attribute.
            If Me.Obj_TransferReceipt Is Nothing Then
                Me.Obj_TransferReceipt = New TransferReceipt
            End If
            Return Me.Obj_TransferReceipt
        End Get
        Set(ByVal value As TransferReceipt)
            Me.Obj_TransferReceipt = value
        End Set
    End Property

End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="ebicsRequestbodyPreValidation", [Namespace]:="http://www.ebics.org/H003")> _
Public Class ebicsRequestbodyPreValidation
    Inherits PreValidationRequestType
    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property authenticate() As Boolean
        Get
            ' This authenticate belongs to the PreValidation element itself, separate from the
            ' header's one; each is written only if its own setter was used.
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            ' The flag is raised on every assignment, so even setting False writes
            ' authenticate="false" instead of omitting the attribute.
            Me.Obj_authenticate = value
            Me.Obj_authenticateSpecified = True
        End Set
    End Property
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransferReceipt", [Namespace]:="http://www.ebics.org/H003")> _
Public Class TransferReceipt
    Inherits TransferReceiptRequestType
    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property authenticate() As Boolean
        Get
            ' Reading leaves Obj_authenticateSpecified unchanged, so only the setter decides
            ' whether the receipt's authenticate attribute is emitted.
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Me.Obj_authenticateSpecified = True
        End Set
    End Property
End Class

''' <summary>
''' Binds HKDResponseOrderDataType to its own root element name so that data of this kind can be
''' serialized or parsed as a document of its own, outside an ebicsResponse.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HKDResponseOrderData", [Namespace]:="http://www.ebics.org/H003", IsNullable:=False)> _
Public Class HKDResponseOrderData
    Inherits HKDResponseOrderDataType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="ebicsResponse", [Namespace]:="http://www.ebics.org/H003", IsNullable:=False)> _
Public Class ebicsResponse
    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Version", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Version As String
    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Revision", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="positiveInteger", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Revision As String
    ''' <remarks/>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsResponseheader), ElementName:="header", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_header As ebicsResponseheader
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AuthSignature), ElementName:="AuthSignature", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_AuthSignature As AuthSignature
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ebicsResponsebody), ElementName:="body", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_body As ebicsResponsebody
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Version() As String
        Get
            ' Unlike the request, the response sets no default: Version and Revision hold what the
            ' parsed document contained and stay Nothing if those attributes were absent.
            Return Me.Obj_Version
        End Get
        Set(ByVal value As String)
            Me.Obj_Version = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Revision() As String
        Get
            Return Me.Obj_Revision
        End Get
        Set(ByVal value As String)
            Me.Obj_Revision = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property header() As ebicsResponseheader
        Get
            ' On a parsed response this returns the header that was read; an empty one is built
            ' only when the document had none, so a missing header shows up as empty values
            ' instead of Nothing.
            If Me.Obj_header Is Nothing Then
                Me.Obj_header = New ebicsResponseheader
            End If
            Return Me.Obj_header
        End Get
        Set(ByVal value As ebicsResponseheader)
            Me.Obj_header = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AuthSignature() As AuthSignature
        Get
            ' An empty AuthSignature is handed back when the response carried none, so test
            ' Obj_AuthSignature to know whether a signature was actually received.
            If Me.Obj_AuthSignature Is Nothing Then
                Me.Obj_AuthSignature = New AuthSignature
            End If
            Return Me.Obj_AuthSignature
        End Get
        Set(ByVal value As AuthSignature)
            Me.Obj_AuthSignature = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property body() As ebicsResponsebody
        Get
            ' Body follows the same rule; Obj_body is Nothing after parsing only if the document
            ' had no body element.
            If Me.Obj_body Is Nothing Then
                Me.Obj_body = New ebicsResponsebody
            End If
            Return Me.Obj_body
        End Get
        Set(ByVal value As ebicsResponsebody)
            Me.Obj_body = value
        End Set
    End Property

#Region "methode"
    ''' <summary>
    ''' Parses StrEbicsResponse into a new ebicsResponse and returns it; the instance it is called
    ''' on is neither read nor changed. Any failure, including a Nothing string or XML whose root is
    ''' not ebicsResponse in the H003 namespace, is passed to GestionExceptionEBICS with code 61099
    ''' and the result is Nothing, so callers must check for Nothing before reading header or body.
    ''' </summary>
    Public Function Deserialize(ByVal StrEbicsResponse As String) As ebicsResponse
        '-----------------------------------------------------------------------
        Dim serialiser As XmlSerializer
        Dim reponse As ebicsResponse
        Dim fluxmemoire As MemoryStream
        Dim fluxdelecture As XmlTextReader
        Dim xmlNS As XmlSerializerNamespaces
        '-----------------------------------------------------------------------
        Try
            reponse = New ebicsResponse
            xmlNS = New XmlSerializerNamespaces
            xmlNS.Add("ds", "http://www.w3.org/2000/09/xmldsig#")
            serialiser = New XmlSerializer(GetType(ebicsResponse))
            ' The text is turned into UTF-8 bytes in a non-writable MemoryStream so the
            ' XmlTextReader can consume it as a byte stream.
            fluxmemoire = New MemoryStream(Encoding.UTF8.GetBytes(StrEbicsResponse), False)
            fluxdelecture = New XmlTextReader(fluxmemoire)
            ' With no resolver, DTDs or external entities referenced in the response are not
            ' fetched, so parsing depends only on the string itself.
            fluxdelecture.XmlResolver = Nothing
            ' XmlSerializer.Deserialize returns Object, and the assignment narrows it to
            ' ebicsResponse implicitly, which compiles only with Option Strict Off; elements with
            ' no mapping are skipped without error, and unmapped root attributes are gathered into
            ' AnyAttr.
            reponse = serialiser.Deserialize(fluxdelecture)
            If Not fluxmemoire Is Nothing Then fluxmemoire.Close()
            Return reponse
        Catch ex As Exception
            GestionExceptionEBICS(61099, "Erreur generation ebics_response (phase deserialize)." & vbNewLine & ex.Message)
            Return Nothing
        End Try
    End Function
#End Region

End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="ebicsResponseheader", [Namespace]:="http://www.ebics.org/H003")> _
Public Class ebicsResponseheader
    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ResponseStaticHeaderType), ElementName:="static", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_static As ResponseStaticHeaderType
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ResponseMutableHeaderType), ElementName:="mutable", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_mutable As ResponseMutableHeaderType
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property authenticate() As Boolean
        Get
            ' When parsing, XmlSerializer sets Obj_authenticateSpecified to True if the attribute
            ' was present, so that flag shows whether the response carried it.
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Me.Obj_authenticateSpecified = True
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [static]() As ResponseStaticHeaderType
        Get
            ' The response header parts use ResponseStaticHeaderType and
            ' ResponseMutableHeaderType, which are separate types from the request's header parts,
            ' so a request header cannot be assigned here.
            If Me.Obj_static Is Nothing Then
                Me.Obj_static = New ResponseStaticHeaderType
            End If
            Return Me.Obj_static
        End Get
        Set(ByVal value As ResponseStaticHeaderType)
            Me.Obj_static = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property mutable() As ResponseMutableHeaderType
        Get
            If Me.Obj_mutable Is Nothing Then
                Me.Obj_mutable = New ResponseMutableHeaderType
            End If
            Return Me.Obj_mutable
        End Get
        Set(ByVal value As ResponseMutableHeaderType)
            Me.Obj_mutable = value
        End Set
    End Property
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="ebicsResponsebody", [Namespace]:="http://www.ebics.org/H003")> _
Public Class ebicsResponsebody
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DataTransferResponseType), ElementName:="DataTransfer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_DataTransfer As DataTransferResponseType
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ReturnCode), ElementName:="ReturnCode", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_ReturnCode As ReturnCode
    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TimestampBankParameter), ElementName:="TimestampBankParameter", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_TimestampBankParameter As TimestampBankParameter
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DataTransfer() As DataTransferResponseType
        Get
            ' A response without a DataTransfer element still yields an object here, so test
            ' Obj_DataTransfer to know whether payload data was really present.
            If Me.Obj_DataTransfer Is Nothing Then
                Me.Obj_DataTransfer = New DataTransferResponseType
            End If
            Return Me.Obj_DataTransfer
        End Get
        Set(ByVal value As DataTransferResponseType)
            Me.Obj_DataTransfer = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ReturnCode() As ReturnCode
        Get
            ' When the body held no ReturnCode, the object built here has Value Nothing, so code
            ' reading the code string must allow for Nothing.
            If Me.Obj_ReturnCode Is Nothing Then
                Me.Obj_ReturnCode = New ReturnCode
            End If
            Return Me.Obj_ReturnCode
        End Get
        Set(ByVal value As ReturnCode)
            Me.Obj_ReturnCode = value
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TimestampBankParameter() As TimestampBankParameter
        Get
            ' An instance built here because the element was missing holds the default Date value
            ' with Obj_ValueSpecified False.
            If Me.Obj_TimestampBankParameter Is Nothing Then
                Me.Obj_TimestampBankParameter = New TimestampBankParameter
            End If
            Return Me.Obj_TimestampBankParameter
        End Get
        Set(ByVal value As TimestampBankParameter)
            Me.Obj_TimestampBankParameter = value
        End Set
    End Property
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReturnCode", [Namespace]:="http://www.ebics.org/H003")> _
Public Class ReturnCode
    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Me.Obj_authenticateSpecified = True
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            ' Value is the element's text content as received, kept as a string with no conversion
            ' to a number.
            Return Me.Obj_Value
        End Get
        Set(ByVal value As String)
            Me.Obj_Value = value
        End Set
    End Property
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="TimestampBankParameter", [Namespace]:="http://www.ebics.org/H003")> _
Public Class TimestampBankParameter
    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="dateTime"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As Date
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_ValueSpecified As Boolean
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Me.Obj_authenticateSpecified = True
        End Set
    End Property
    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As Date
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal value As Date)
            ' Both setters raise Obj_ValueSpecified, so it stays False only while no date has been
            ' assigned through them.
            Me.Obj_Value = value
            Me.Obj_ValueSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' Presents the stored date in UTC: the getter converts with ToUniversalTime and the setter
    ''' stores value.ToLocalTime, so the field keeps the local form of what was set here. For
    ''' example, in a zone one hour ahead of UTC, setting ValueUtc to 10:00 with Kind Utc stores
    ''' 11:00 local, and reading ValueUtc gives back 10:00. A Date with Kind Unspecified is taken as
    ''' local by ToUniversalTime and as UTC by ToLocalTime.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ValueUtc() As Date
        Get
            Return Me.Obj_Value.ToUniversalTime
        End Get
        Set(ByVal value As Date)
            Me.Obj_Value = value.ToLocalTime
            Me.Obj_ValueSpecified = True
        End Set
    End Property
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SignatureValue", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class SignatureValue
    Inherits SignatureValueType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="KeyInfo", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class KeyInfo
    Inherits KeyInfoType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SignatureMethod", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class SignatureMethod
    Inherits SignatureMethodType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="DSAKeyValue", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class DSAKeyValue
    Inherits DSAKeyValueType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="HVTResponseOrderData", [Namespace]:="http://www.ebics.org/H003", IsNullable:=False)> _
Public Class HVTResponseOrderData
    Inherits HVTResponseOrderDataType
End Class

#Region "Type Specific"

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="HVUOrderParams", [Namespace]:="http://www.ebics.org/H003", IsNullable:=False)> _
Public Class HVUOrderParams : Inherits HVUOrderParamsType
End Class

#End Region


''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="AuthSignature", [Namespace]:="http://www.ebics.org/H003", IsNullable:=False)> _
Public Class AuthSignature
    Inherits SignatureType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SignedInfo", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class SignedInfo
    Inherits SignedInfoType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="Transform", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class Transform
    Inherits TransformType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="Transforms", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class Transforms
    Inherits TransformsType
End Class
