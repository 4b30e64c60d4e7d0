' Defines the XmlSerializer object model for two EBICS H003 message shapes: an unsecured request,
' which this code can write to a file, and a key-management response with header, return code,
' bank timestamp and optional encrypted order data. Each mapped class keeps its XML shape on
' public Obj_ fields, and XmlIgnore'd properties wrap those fields. Property getters for child
' objects create the child on first read, so callers can chain paths such as header.static without
' null checks, but any child that is read this way is later written as an element. Boolean
' authenticate setters also raise a companion Specified flag, so the attribute appears only once
' it has been assigned. The many one-line classes derive from base types and add only an XmlRoot,
' which lets each of them be a document root with its own element name and namespace.
Imports System.IO

#Region "Request Non Signataire"
''' <summary>
''' Root of the unsecured request document. It carries Version and Revision attributes and header
''' and body children, and it is the only class here with a Serialize method.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="ebicsUnsecuredRequest", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsUnsecuredRequest

    ''' <summary>
    ''' Nothing is left here by the constructor, so the Version attribute is omitted from the output
    ''' until a value is assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute("Version", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Version As String

    ''' <summary>
    ''' Kept as a String even though the schema type is positiveInteger. The constructor sets it to
    ''' "1", so a new request always carries Revision="1".
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute("Revision", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="positiveInteger", Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Revision As String

    ''' <summary>
    ''' The serializer reads and writes this field, not the header property, which is XmlIgnore'd.
    ''' If the field stays Nothing, no header element is written at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(ebicsUnsecuredRequestheader), ElementName:="header", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_header As ebicsUnsecuredRequestheader

    <System.Xml.Serialization.XmlElement(GetType(ebicsUnsecuredRequestbody), ElementName:="body", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_body As ebicsUnsecuredRequestbody

    ''' <summary>
    ''' XmlIgnore on every wrapper property keeps the serializer from mapping the same value twice,
    ''' once through the field and once through the property.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Version() As String
        Get
            Return Me.Obj_Version
        End Get
        Set(ByVal value As String)
            Me.Obj_Version = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Revision() As String
        Get
            Return Me.Obj_Revision
        End Get
        Set(ByVal value As String)
            Me.Obj_Revision = value
        End Set
    End Property

    ''' <summary>
    ''' On first read, the getter creates an empty header. Even a read made only to inspect the
    ''' header therefore makes a header element appear in the next Serialize output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property header() As ebicsUnsecuredRequestheader
        Get
            If (Me.Obj_header Is Nothing) Then
                Me.Obj_header = New ebicsUnsecuredRequestheader
            End If
            Return Me.Obj_header
        End Get
        Set(ByVal value As ebicsUnsecuredRequestheader)
            Me.Obj_header = value
        End Set
    End Property

    ''' <summary>
    ''' Reading body has the same side effect. After any read, Obj_body is non-null and a body
    ''' element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property body() As ebicsUnsecuredRequestbody
        Get
            If (Me.Obj_body Is Nothing) Then
                Me.Obj_body = New ebicsUnsecuredRequestbody
            End If
            Return Me.Obj_body
        End Get
        Set(ByVal value As ebicsUnsecuredRequestbody)
            Me.Obj_body = value
        End Set
    End Property

    ''' <summary>
    ''' Writes this whole object graph as XML to the given path, replacing any existing file. Errors
    ''' are reported in a message box instead of being thrown.
    ''' </summary>
    Public Sub Serialize(ByVal strfichierXMLCible As String)

        Try
            Dim mySerializer As System.Xml.Serialization.XmlSerializer
            Dim myWriter As System.IO.StreamWriter

            ' The serializer is built for the root type on every call. It walks the Obj_ fields
            ' and nested types from that root, so every child class reached from here is included.
            mySerializer = New System.Xml.Serialization.XmlSerializer(GetType(ebicsUnsecuredRequest))
            ' False means an existing file is truncated instead of appended to. Encoding.UTF8
            ' makes the writer emit a byte-order mark, and the XML declaration takes its encoding
            ' from this writer.
            myWriter = New System.IO.StreamWriter(strfichierXMLCible, False, System.Text.Encoding.UTF8)

            Try
                mySerializer.Serialize(myWriter, Me)
            Finally
                ' Closing in Finally releases the file handle even when Serialize throws. In that
                ' case the target file stays truncated or partly written.
                myWriter.Close()
            End Try
        Catch exp As Exception
            ' Any exception lands here: a bad path, denied access, a failure to build the
            ' serializer or a failure during writing. It is shown under the caption
            ' "Télétransmission" and is not rethrown, so the Sub returns normally either way.
            DevExpress.XtraEditors.XtraMessageBox.Show(exp.Message, "Télétransmission")
        End Try
    End Sub

    ''' <summary>
    ''' Only Revision gets a default. Header and body stay Nothing until they are read through their
    ''' properties or assigned.
    ''' </summary>
    Public Sub New()
        Me.Obj_Revision = "1"
    End Sub


End Class

''' <summary>
''' Request header type with an optional authenticate attribute, a static child of
''' UnsecuredRequestStaticHeaderType and a mutable child of EmptyMutableHeaderType.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsUnsecuredRequestheader", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsUnsecuredRequestheader

    ''' <summary>
    ''' Defaults to False. It is written only when Obj_authenticateSpecified is True, so an
    ''' untouched header carries no authenticate attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute("authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean

    ''' <summary>
    ''' XmlSerializer treats a Boolean member named like another member plus "Specified" as the
    ''' switch for writing that member, and sets it when the attribute is present on read. XmlIgnore
    ''' keeps the flag itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    <System.Xml.Serialization.XmlElement(GetType(UnsecuredRequestStaticHeaderType), ElementName:="static", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_static As UnsecuredRequestStaticHeaderType

    <System.Xml.Serialization.XmlElement(GetType(EmptyMutableHeaderType), ElementName:="mutable", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_mutable As EmptyMutableHeaderType

    ''' <summary>
    ''' Any assignment raises the Specified flag, so assigning False still produces
    ''' authenticate="false". Reading never changes the flag. To drop the attribute again, set
    ''' Obj_authenticateSpecified back to False directly.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Obj_authenticateSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' The brackets escape the Static keyword so it can be used as a property name. As with the
    ''' other child getters, reading it creates and keeps an empty instance.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property [static]() As UnsecuredRequestStaticHeaderType
        Get
            If (Me.Obj_static Is Nothing) Then
                Me.Obj_static = New UnsecuredRequestStaticHeaderType
            End If
            Return Me.Obj_static
        End Get
        Set(ByVal value As UnsecuredRequestStaticHeaderType)
            Me.Obj_static = value
        End Set
    End Property

    ''' <summary>
    ''' A read creates an empty mutable element, so the output contains mutable as soon as this
    ''' property has been touched.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property mutable() As EmptyMutableHeaderType
        Get
            If (Me.Obj_mutable Is Nothing) Then
                Me.Obj_mutable = New EmptyMutableHeaderType
            End If
            Return Me.Obj_mutable
        End Get
        Set(ByVal value As EmptyMutableHeaderType)
            Me.Obj_mutable = value
        End Set
    End Property

End Class

''' <summary>
''' Request body with a single DataTransfer child. An untouched body serializes as an empty body
''' element.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsUnsecuredRequestbody", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsUnsecuredRequestbody

    <System.Xml.Serialization.XmlElement(GetType(ebicsUnsecuredRequestbodyDataTransfer), ElementName:="DataTransfer", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_DataTransfer As ebicsUnsecuredRequestbodyDataTransfer

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property DataTransfer() As ebicsUnsecuredRequestbodyDataTransfer
        Get
            If (Me.Obj_DataTransfer Is Nothing) Then
                Me.Obj_DataTransfer = New ebicsUnsecuredRequestbodyDataTransfer
            End If
            Return Me.Obj_DataTransfer
        End Get
        Set(ByVal value As ebicsUnsecuredRequestbodyDataTransfer)
            Me.Obj_DataTransfer = value
        End Set
    End Property
End Class

''' <summary>
''' Sits between body and OrderData. Reaching OrderData through the properties creates DataTransfer
''' on the way, so the full nesting is always written.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsUnsecuredRequestbodyDataTransfer", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsUnsecuredRequestbodyDataTransfer

    <System.Xml.Serialization.XmlElement(GetType(ebicsUnsecuredRequestbodyDataTransferOrderData), ElementName:="OrderData", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderData As ebicsUnsecuredRequestbodyDataTransferOrderData

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property OrderData() As ebicsUnsecuredRequestbodyDataTransferOrderData
        Get
            If (Me.Obj_OrderData Is Nothing) Then
                Me.Obj_OrderData = New ebicsUnsecuredRequestbodyDataTransferOrderData
            End If
            Return Me.Obj_OrderData
        End Get
        Set(ByVal value As ebicsUnsecuredRequestbodyDataTransferOrderData)
            Me.Obj_OrderData = value
        End Set
    End Property
End Class

''' <summary>
''' Order payload element whose text content is the base64 form of a byte array. Unknown attributes
''' on the element are kept.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsUnsecuredRequestbodyDataTransferOrderData", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsUnsecuredRequestbodyDataTransferOrderData

    ''' <summary>
    ''' On read, attributes that match no other member are collected here, and they are written back
    ''' out unchanged. Nothing means no extra attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute

    ''' <summary>
    ''' XmlText with base64Binary turns the bytes into the element's text. For example, the bytes 1,
    ''' 2, 3 are written as "AQID", and that text reads back as the same three bytes.
    ''' </summary>
    <System.Xml.Serialization.XmlText(DataType:="base64Binary"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value() As Byte


    ''' <summary>
    ''' Arrays are reference types, so the getter and setter share the caller's array. Changing its
    ''' elements after assignment changes what gets serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Value() As Byte()
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal value As Byte())
            Me.Obj_Value = value
        End Set
    End Property

End Class
#End Region

#Region "Request classé"
''' <summary>
''' Adds only a root mapping to the inherited type, so an instance can be serialized or deserialized
''' as a standalone SignaturePubKeyInfo document in the S001 namespace. All content comes from
''' SignaturePubKeyInfoType.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="SignaturePubKeyInfo", IsNullable:=False, Namespace:="http://www.ebics.org/S001")> _
Public Class SignaturePubKeyInfo
    Inherits SignaturePubKeyInfoType
End Class

''' <summary>
''' Root wrapper for HPBResponseOrderData in the H003 namespace. Deserializing that element needs
''' this class, because a root element name and namespace must match an XmlRoot.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HPBResponseOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HPBResponseOrderData
    Inherits HPBResponseOrderDataType
End Class

''' <summary>
''' Places Signature in the XML-DSig namespace, not in the EBICS one, while keeping the inherited
''' SignatureType content.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="Signature", IsNullable:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Class Signature
    Inherits SignatureType
End Class

''' <summary>
''' Root wrapper for HCSRequestOrderData documents in H003.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HCSRequestOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HCSRequestOrderData
    Inherits HCSRequestOrderDataType
End Class

''' <summary>
''' Root wrapper for PGPData in the XML-DSig namespace.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="PGPData", IsNullable:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Class PGPData
    Inherits PGPDataType
End Class

''' <summary>
''' MustInherit base with no members. The two XmlInclude attributes register StandardOrderParams and
''' GenericOrderParams with the serializer, so they are recognised where an OrderParams value is
''' expected, and xsi:type marks which type was written.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlInclude(GetType(StandardOrderParams)), System.Xml.Serialization.XmlInclude(GetType(GenericOrderParams)), System.Xml.Serialization.XmlType(TypeName:="OrderParams")> _
Public MustInherit Class OrderParams

End Class

''' <summary>
''' Root wrapper for DigestMethod in the XML-DSig namespace.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="DigestMethod", IsNullable:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Class DigestMethod
    Inherits DigestMethodType
End Class

#End Region

#Region "Response"
''' <summary>
''' Root of the key-management response. It mirrors the request root's field and property layout but
''' has no constructor and no Serialize method, so Revision stays Nothing unless it is set or read
''' from XML.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="ebicsKeyManagementResponse", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsKeyManagementResponse

    <System.Xml.Serialization.XmlAttribute("Version", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Version As String

    <System.Xml.Serialization.XmlAttribute("Revision", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="positiveInteger", Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Revision As String

    ''' <summary>
    ''' After deserialization, this field is Nothing if the response had no header element. Checking
    ''' the field, not the property, is the way to tell that case apart.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(ebicsKeyManagementResponseheader), ElementName:="header", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_header As ebicsKeyManagementResponseheader

    <System.Xml.Serialization.XmlElement(GetType(ebicsKeyManagementResponsebody), ElementName:="body", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_body As ebicsKeyManagementResponsebody

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Version() As String
        Get
            Return Me.Obj_Version
        End Get
        Set(ByVal value As String)
            Me.Obj_Version = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Revision() As String
        Get
            Return Me.Obj_Revision
        End Get
        Set(ByVal value As String)
            Me.Obj_Revision = value
        End Set
    End Property

    ''' <summary>
    ''' Because the getter creates a header when none exists, a missing header in a parsed response
    ''' shows up as an empty object, not as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property header() As ebicsKeyManagementResponseheader
        Get
            If (Me.Obj_header Is Nothing) Then
                Me.Obj_header = New ebicsKeyManagementResponseheader
            End If
            Return Me.Obj_header
        End Get
        Set(ByVal value As ebicsKeyManagementResponseheader)
            Me.Obj_header = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property body() As ebicsKeyManagementResponsebody
        Get
            If (Me.Obj_body Is Nothing) Then
                Me.Obj_body = New ebicsKeyManagementResponsebody
            End If
            Return Me.Obj_body
        End Get
        Set(ByVal value As ebicsKeyManagementResponsebody)
            Me.Obj_body = value
        End Set
    End Property
End Class

''' <summary>
''' Response header type with an optional authenticate attribute, a static child mapped to the
''' member-less [static] class and a mutable child of KeyMgmntResponseMutableHeaderType.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsKeyManagementResponseheader", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsKeyManagementResponseheader

    <System.Xml.Serialization.XmlAttribute("authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean

    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    ''' <summary>
    ''' The mapped type [static] declares no members, so on read any content inside the static
    ''' element is not kept, and on write the element is empty.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType([static]), ElementName:="static", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_static As [static]

    <System.Xml.Serialization.XmlElement(GetType(KeyMgmntResponseMutableHeaderType), ElementName:="mutable", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_mutable As KeyMgmntResponseMutableHeaderType

    ''' <summary>
    ''' Same rule as the request header: assignment raises Obj_authenticateSpecified, so the
    ''' attribute is written only after the setter has run or after it was present on read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Obj_authenticateSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' The property, its field type and its class all share the escaped name [static]. The getter
    ''' creates an empty instance when none is held.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property [static]() As [static]
        Get
            If (Me.Obj_static Is Nothing) Then
                Me.Obj_static = New [static]
            End If
            Return Me.Obj_static
        End Get
        Set(ByVal value As [static])
            Me.Obj_static = value
        End Set
    End Property

    ''' <summary>
    ''' Lazily creates the mutable header, so a response without one still yields a usable, empty
    ''' object on read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property mutable() As KeyMgmntResponseMutableHeaderType
        Get
            If (Me.Obj_mutable Is Nothing) Then
                Me.Obj_mutable = New KeyMgmntResponseMutableHeaderType
            End If
            Return Me.Obj_mutable
        End Get
        Set(ByVal value As KeyMgmntResponseMutableHeaderType)
            Me.Obj_mutable = value
        End Set
    End Property
End Class

''' <summary>
''' Empty class mapped to the XML type named static in H003. It only gives the static element
''' somewhere to deserialize into.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlType(TypeName:="static", Namespace:="http://www.ebics.org/H003")> _
Public Class [static]

End Class

''' <summary>
''' Response body with DataTransfer, ReturnCode and TimestampBankParameter children. Each is
''' optional in the sense that its field stays Nothing when the element is absent.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsKeyManagementResponsebody", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsKeyManagementResponsebody

    <System.Xml.Serialization.XmlElement(GetType(ebicsKeyManagementResponsebodyDataTransfer), ElementName:="DataTransfer", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_DataTransfer As ebicsKeyManagementResponsebodyDataTransfer

    <System.Xml.Serialization.XmlElement(GetType(ebicsKeyManagementResponsebodyReturnCode), ElementName:="ReturnCode", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_ReturnCode As ebicsKeyManagementResponsebodyReturnCode

    <System.Xml.Serialization.XmlElement(GetType(ebicsKeyManagementResponsebodyTimestampBankParameter), ElementName:="TimestampBankParameter", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_TimestampBankParameter As ebicsKeyManagementResponsebodyTimestampBankParameter

    ''' <summary>
    ''' Reading DataTransfer on a response that had none creates an empty one. Test Obj_DataTransfer
    ''' when absence matters.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property DataTransfer() As ebicsKeyManagementResponsebodyDataTransfer
        Get
            If (Me.Obj_DataTransfer Is Nothing) Then
                Me.Obj_DataTransfer = New ebicsKeyManagementResponsebodyDataTransfer
            End If
            Return Me.Obj_DataTransfer
        End Get
        Set(ByVal value As ebicsKeyManagementResponsebodyDataTransfer)
            Me.Obj_DataTransfer = value
        End Set
    End Property

    ''' <summary>
    ''' A missing ReturnCode element comes back from this getter as a new object whose Value is
    ''' Nothing, not as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ReturnCode() As ebicsKeyManagementResponsebodyReturnCode
        Get
            If (Me.Obj_ReturnCode Is Nothing) Then
                Me.Obj_ReturnCode = New ebicsKeyManagementResponsebodyReturnCode
            End If
            Return Me.Obj_ReturnCode
        End Get
        Set(ByVal value As ebicsKeyManagementResponsebodyReturnCode)
            Me.Obj_ReturnCode = value
        End Set
    End Property

    ''' <summary>
    ''' Same lazy creation applies: an absent timestamp element yields an object whose Value is the
    ''' default Date and whose Obj_ValueSpecified is False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property TimestampBankParameter() As ebicsKeyManagementResponsebodyTimestampBankParameter
        Get
            If (Me.Obj_TimestampBankParameter Is Nothing) Then
                Me.Obj_TimestampBankParameter = New ebicsKeyManagementResponsebodyTimestampBankParameter
            End If
            Return Me.Obj_TimestampBankParameter
        End Get
        Set(ByVal value As ebicsKeyManagementResponsebodyTimestampBankParameter)
            Me.Obj_TimestampBankParameter = value
        End Set
    End Property
End Class

''' <summary>
''' Response order payload: the element text is decoded from base64 into bytes, and unmatched
''' attributes are kept in AnyAttr.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsKeyManagementResponsebodyDataTransferOrderData", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsKeyManagementResponsebodyDataTransferOrderData

    <System.Xml.Serialization.XmlAnyAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute

    <System.Xml.Serialization.XmlText(DataType:="base64Binary"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value() As Byte

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Value() As Byte()
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal value As Byte())
            Me.Obj_Value = value
        End Set
    End Property
End Class

''' <summary>
''' Response DataTransfer holding encryption info and order data. It also collects unexpected child
''' elements in Any.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsKeyManagementResponsebodyDataTransfer", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsKeyManagementResponsebodyDataTransfer

    <System.Xml.Serialization.XmlElement(GetType(ebicsKeyManagementResponsebodyDataTransferDataEncryptionInfo), ElementName:="DataEncryptionInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_DataEncryptionInfo As ebicsKeyManagementResponsebodyDataTransferDataEncryptionInfo

    <System.Xml.Serialization.XmlElement(GetType(ebicsKeyManagementResponsebodyDataTransferOrderData), ElementName:="OrderData", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
     Public Obj_OrderData As ebicsKeyManagementResponsebodyDataTransferOrderData

    ''' <summary>
    ''' On read, child elements that match neither DataEncryptionInfo nor OrderData are gathered
    ''' here instead of being dropped, and they are written back if the object is serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElement()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property DataEncryptionInfo() As ebicsKeyManagementResponsebodyDataTransferDataEncryptionInfo
        Get
            If (Me.Obj_DataEncryptionInfo Is Nothing) Then
                Me.Obj_DataEncryptionInfo = New ebicsKeyManagementResponsebodyDataTransferDataEncryptionInfo
            End If
            Return Me.Obj_DataEncryptionInfo
        End Get
        Set(ByVal value As ebicsKeyManagementResponsebodyDataTransferDataEncryptionInfo)
            Me.Obj_DataEncryptionInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Lazily creates OrderData, so Value is Nothing when the response carried no OrderData
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property OrderData() As ebicsKeyManagementResponsebodyDataTransferOrderData
        Get
            If (Me.Obj_OrderData Is Nothing) Then
                Me.Obj_OrderData = New ebicsKeyManagementResponsebodyDataTransferOrderData
            End If
            Return Me.Obj_OrderData
        End Get
        Set(ByVal value As ebicsKeyManagementResponsebodyDataTransferOrderData)
            Me.Obj_OrderData = value
        End Set
    End Property
End Class

''' <summary>
''' Adds an optional authenticate attribute on top of whatever DataEncryptionInfoType maps, with the
''' same Specified-flag behaviour as the headers.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsKeyManagementResponsebodyDataTransferDataEncryptionInfo", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsKeyManagementResponsebodyDataTransferDataEncryptionInfo
    Inherits DataEncryptionInfoType

    <System.Xml.Serialization.XmlAttribute("authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean

    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    ''' <summary>
    ''' Setting authenticate raises Obj_authenticateSpecified, so authenticate="false" is written if
    ''' False is assigned explicitly.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Obj_authenticateSpecified = True
        End Set
    End Property

End Class

''' <summary>
''' Return code element: its text content is the code string, and it may carry an authenticate
''' attribute.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsKeyManagementResponsebodyReturnCode", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsKeyManagementResponsebodyReturnCode

    <System.Xml.Serialization.XmlAttribute("authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean

    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    ''' <summary>
    ''' Holds the element's text as a plain string, with no parsing or validation here. An empty
    ''' element gives an empty or Nothing value.
    ''' </summary>
    <System.Xml.Serialization.XmlText(DataType:="string"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    ''' <summary>
    ''' Assigning authenticate on a return code works the same way as on the header, raising the
    ''' companion Specified flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Obj_authenticateSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Value() As String
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal value As String)
            Me.Obj_Value = value
        End Set
    End Property
End Class

''' <summary>
''' Bank timestamp element: its text is an xs:dateTime and it may carry an authenticate attribute.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType(TypeName:="ebicsKeyManagementResponsebodyTimestampBankParameter", Namespace:="http://www.ebics.org/H003")> _
Public Class ebicsKeyManagementResponsebodyTimestampBankParameter

    <System.Xml.Serialization.XmlAttribute("authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", Namespace:="http://www.ebics.org/H003"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean

    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    ''' <summary>
    ''' Same Specified-flag pattern as the other authenticate properties in this file.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal value As Boolean)
            Me.Obj_authenticate = value
            Obj_authenticateSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' The element text is parsed as xs:dateTime into a Date. When nothing has been set or read, it
    ''' keeps the Date default value.
    ''' </summary>
    <System.Xml.Serialization.XmlText(DataType:="dateTime"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As Date

    ''' <summary>
    ''' Follows the same name-plus-Specified convention as the authenticate flags. Both the Value
    ''' and ValueUtc setters raise it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_ValueSpecified As Boolean

    ''' <summary>
    ''' Stores the Date as given, with no time-zone conversion. ValueUtc is the converting view of
    ''' the same field.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Value() As Date
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal value As Date)
            Me.Obj_Value = value
            Me.Obj_ValueSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Converting view over Obj_Value. For example, on a machine at UTC+1, a stored 10:00 local
    ''' value is returned as 09:00 UTC. A Date of Unspecified kind is treated as local by
    ''' ToUniversalTime.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ValueUtc() As Date
        Get
            Return Me.Obj_Value.ToUniversalTime
        End Get
        Set(ByVal value As Date)
            ' This step turns the incoming value into local time before storing it: assigning
            ' 09:00 with Utc kind on a UTC+1 machine stores 10:00 local. A value of Unspecified
            ' kind is treated as UTC here.
            Me.Obj_Value = value.ToLocalTime
            Me.Obj_ValueSpecified = True
        End Set
    End Property
End Class
#End Region

#Region "Request"
''' <summary>
''' Root wrapper for HCARequestOrderData in H003. Its content comes from HCARequestOrderDataType.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HCARequestOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HCARequestOrderData
    Inherits HCARequestOrderDataType
End Class

''' <summary>
''' Gives HTDReponseOrderDataType the root element name HTDResponseOrderData in the H003 namespace.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HTDResponseOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HTDResponseOrderData
    Inherits HTDReponseOrderDataType
End Class

''' <summary>
''' Root wrapper for KeyValue in the XML-DSig namespace.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="KeyValue", IsNullable:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Class KeyValue
    Inherits KeyValueType
End Class

<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HVUResponseOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HVUResponseOrderData
    Inherits HVUResponseOrderDataType
End Class

''' <summary>
''' Root wrapper for SignatureProperties in the XML-DSig namespace.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="SignatureProperties", IsNullable:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Class SignatureProperties
    Inherits SignaturePropertiesType
End Class

<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HVSRequestOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HVSRequestOrderData
    Inherits HVSRequestOrderDataType
End Class

<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HVZResponseOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HVZResponseOrderData
    Inherits HVZResponseOrderDataType
End Class

''' <summary>
''' Makes the HVEOrderParams element a valid document root in H003, with all content taken from
''' HVEOrderParamsType.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HVEOrderParams", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HVEOrderParams
    Inherits HVEOrderParamsType
End Class

''' <summary>
''' Root wrapper for RSAKeyValue in the XML-DSig namespace.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="RSAKeyValue", IsNullable:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Class RSAKeyValue
    Inherits RSAKeyValueType
End Class

''' <summary>
''' Root wrapper for X509Data in the XML-DSig namespace.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="X509Data", IsNullable:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Class X509Data
    Inherits X509DataType
End Class

''' <summary>
''' Root wrapper for HIARequestOrderData in H003.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HIARequestOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HIARequestOrderData
    Inherits HIARequestOrderDataType
End Class

<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HVTOrderParams", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HVTOrderParams
    Inherits HVTOrderParamsType
End Class

''' <summary>
''' Root wrapper for Manifest in the XML-DSig namespace.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="Manifest", IsNullable:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Class Manifest
    Inherits ManifestType
End Class

#End Region

''' <summary>
''' Root wrapper for HPDResponseOrderData in H003.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HPDResponseOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HPDResponseOrderData
    Inherits HPDResponseOrderDataType
End Class

''' <summary>
''' Root wrapper for HVDResponseOrderData in H003. Like the others, it adds no members.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="HVDResponseOrderData", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class HVDResponseOrderData
    Inherits HVDResponseOrderDataType

End Class

''' <summary>
''' This root wrapper is also one of the two types registered by XmlInclude on OrderParams, so it
''' can appear as a root document or be recognised where OrderParams is expected.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="GenericOrderParams", IsNullable:=False, Namespace:="http://www.ebics.org/H003")> _
Public Class GenericOrderParams
    Inherits GenericOrderParamsType
End Class
