' Maps EBICS and XML-Signature message parts onto plain classes that
' System.Xml.Serialization.XmlSerializer reads and writes. In every class a public Obj_ field
' carries the XML name, namespace, schema data type and nullability, and a matching property
' marked XmlIgnore wraps that field so each value is serialized once. Getters of class-typed
' members create an empty object on first read, so callers can chain into nested parts without
' null checks. Optional value members follow the serializer's Obj_XxxSpecified convention, which
' their setters switch on. Several types keep an Any array so unmapped XML survives a
' read-then-write round trip.
Option Strict Off
Option Explicit On
Imports System.Xml.Serialization

''' <summary>
''' Serializer shape of an XML-Signature DSA key value: seven optional byte-array elements in the
''' xmldsig namespace, each exposed through a same-named property.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="DSAKeyValueType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class DSAKeyValueType
    ''' <summary>
    ''' DataType base64Binary makes the serializer write the byte array as base64 text and decode it
    ''' back on read. With IsNullable False, a Nothing array produces no P element at all rather
    ''' than an xsi:nil element; the same holds for Q, G, Y, J, Seed and PgenCounter below.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("P", ElementName:="P", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_P() As System.Byte

    <System.Xml.Serialization.XmlElementAttribute("Q", ElementName:="Q", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Q() As System.Byte

    <System.Xml.Serialization.XmlElementAttribute("G", ElementName:="G", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_G() As System.Byte

    <System.Xml.Serialization.XmlElementAttribute("Y", ElementName:="Y", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Y() As System.Byte

    <System.Xml.Serialization.XmlElementAttribute("J", ElementName:="J", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_J() As System.Byte

    <System.Xml.Serialization.XmlElementAttribute("Seed", ElementName:="Seed", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Seed() As System.Byte

    ''' <summary>
    ''' PgenCounter is held as raw bytes like the other members, not as a number, so any counter
    ''' value must be supplied already encoded as bytes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PgenCounter", ElementName:="PgenCounter", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_PgenCounter() As System.Byte

    ''' <summary>
    ''' XmlIgnore keeps the serializer from writing this property as a second P element next to
    ''' Obj_P; code that works on the object should go through the property, and the serializer only
    ''' through the field. The byte array is handed over by reference in both directions.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property P() As System.Byte()
        Get
            Return Me.Obj_P
        End Get
        Set(ByVal Value As System.Byte())
            Me.Obj_P = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Q() As System.Byte()
        Get
            Return Me.Obj_Q
        End Get
        Set(ByVal Value As System.Byte())
            Me.Obj_Q = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property G() As System.Byte()
        Get
            Return Me.Obj_G
        End Get
        Set(ByVal Value As System.Byte())
            Me.Obj_G = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Y() As System.Byte()
        Get
            Return Me.Obj_Y
        End Get
        Set(ByVal Value As System.Byte())
            Me.Obj_Y = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property J() As System.Byte()
        Get
            Return Me.Obj_J
        End Get
        Set(ByVal Value As System.Byte())
            Me.Obj_J = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Seed() As System.Byte()
        Get
            Return Me.Obj_Seed
        End Get
        Set(ByVal Value As System.Byte())
            Me.Obj_Seed = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PgenCounter() As System.Byte()
        Get
            Return Me.Obj_PgenCounter
        End Get
        Set(ByVal Value As System.Byte())
            Me.Obj_PgenCounter = Value
        End Set
    End Property
End Class


''' <summary>
''' Serializer shape of an HPD version block: four optional string elements in the H003 namespace,
''' plus a catch-all for any further child elements.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="HPDVersionType", [Namespace]:="http://www.ebics.org/H003"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HPDVersionType

    ''' <summary>
    ''' A Nothing string is left out of the output because IsNullable is False, while an empty
    ''' string is written as an empty Protocol element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Protocol", ElementName:="Protocol", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Protocol As String

    <System.Xml.Serialization.XmlElementAttribute("Authentication", ElementName:="Authentication", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Authentication As String

    <System.Xml.Serialization.XmlElementAttribute("Encryption", ElementName:="Encryption", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Encryption As String

    <System.Xml.Serialization.XmlElementAttribute("Signature", ElementName:="Signature", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Signature As String

    ''' <summary>
    ''' XmlAnyElement collects each child element that matches none of the four mapped names during
    ''' deserialization, and writes them back out when the object is serialized again, so unknown
    ''' content is not lost on a round trip.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Protocol() As String
        Get
            Return Me.Obj_Protocol
        End Get
        Set(ByVal Value As String)
            Me.Obj_Protocol = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Authentication() As String
        Get
            Return Me.Obj_Authentication
        End Get
        Set(ByVal Value As String)
            Me.Obj_Authentication = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Encryption() As String
        Get
            Return Me.Obj_Encryption
        End Get
        Set(ByVal Value As String)
            Me.Obj_Encryption = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Signature() As String
        Get
            Return Me.Obj_Signature
        End Get
        Set(ByVal Value As String)
            Me.Obj_Signature = Value
        End Set
    End Property
End Class

''' <summary>
''' Serializer shape of FDL order parameters: an optional date range, any number of Parameter
''' elements and a file format element.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="FDLOrderParamsType", [Namespace]:="http://www.ebics.org/H003"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class FDLOrderParamsType

    <System.Xml.Serialization.XmlElementAttribute("DateRange", GetType(FDLOrderParamsTypeDateRange), ElementName:="DateRange", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_DateRange As FDLOrderParamsTypeDateRange

    ''' <summary>
    ''' The element attribute names the item type Parameter, so each entry of the collection is
    ''' written as its own Parameter element directly inside the parent, with no wrapping list
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Parameter", GetType(Parameter), ElementName:="Parameter", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_ParameterCollection As ParameterCollection

    <System.Xml.Serialization.XmlElementAttribute("FileFormat", GetType(FileFormatType), ElementName:="FileFormat", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_FileFormat As FileFormatType

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DateRange() As FDLOrderParamsTypeDateRange
        Get
            ' Reading DateRange on an instance where it is unset stores a fresh
            ' FDLOrderParamsTypeDateRange, so from then on Obj_DateRange is no longer Nothing and
            ' a DateRange element is written on serialization, even if the caller only inspected
            ' it. Checking Obj_DateRange directly avoids that side effect.
            If Obj_DateRange Is Nothing Then Obj_DateRange = New FDLOrderParamsTypeDateRange
            Return Me.Obj_DateRange
        End Get
        Set(ByVal Value As FDLOrderParamsTypeDateRange)
            Me.Obj_DateRange = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ParameterCollection() As ParameterCollection
        Get
            ' The same first-read creation applies here; an empty collection writes no Parameter
            ' elements, so for this member reading the property does not change the output.
            If Obj_ParameterCollection Is Nothing Then Obj_ParameterCollection = New ParameterCollection
            Return Me.Obj_ParameterCollection
        End Get
        Set(ByVal Value As ParameterCollection)
            Me.Obj_ParameterCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property FileFormat() As FileFormatType
        Get
            ' Reading FileFormat creates an empty FileFormatType, after which a FileFormat element
            ' is written because the field is no longer Nothing.
            If Obj_FileFormat Is Nothing Then Obj_FileFormat = New FileFormatType
            Return Me.Obj_FileFormat
        End Get
        Set(ByVal Value As FileFormatType)
            Me.Obj_FileFormat = Value
        End Set
    End Property
End Class

''' <summary>
''' Start and End dates of an FDL date range, each written only when its Specified flag is True.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="FDLOrderParamsTypeDateRange", [Namespace]:="http://www.ebics.org/H003"), _
 System.SerializableAttribute()> _
Public Class FDLOrderParamsTypeDateRange

    ''' <summary>
    ''' The field starts at the current local time, but it is not written until Obj_StartSpecified
    ''' is set. DataType date makes the serializer write only the calendar date, so the time of day
    ''' is dropped from the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Start", ElementName:="Start", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Start As Date = Now

    ''' <summary>
    ''' The serializer pairs this flag with Obj_Start by name: when False, Start is omitted on
    ''' write, and on read it is set to True whenever a Start element is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_StartSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("End", ElementName:="End", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="date", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_End As Date = Now

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_EndSpecified As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Start() As Date
        Get
            Return Me.Obj_Start
        End Get
        Set(ByVal Value As Date)
            ' Assigning the value and then raising the flag means any write through the property
            ' puts Start into the output, even when the assigned value equals the Now default.
            Me.Obj_Start = Value
            Me.Obj_StartSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property StartUtc() As Date
        Get
            ' ToUniversalTime treats a Local or Unspecified kind as local time. For example, in a
            ' zone at UTC+2, a Start of 01:00 on day 5 comes back as 23:00 on day 4, so the date
            ' part of the UTC view can differ from the one that gets serialized.
            Return Me.Obj_Start.ToUniversalTime
        End Get
        Set(ByVal Value As Date)
            ' The stored value is always local time, since that is what the date element is taken
            ' from. ToLocalTime treats an Unspecified kind as UTC, so at UTC+2 an input of 23:00
            ' on day 4 is stored as 01:00 on day 5 and serializes as day 5.
            Me.Obj_Start = Value.ToLocalTime
            Me.Obj_StartSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [End]() As Date
        Get
            Return Me.Obj_End
        End Get
        Set(ByVal Value As Date)
            ' The End setter mirrors the Start setter: store the value, then mark it for output.
            Me.Obj_End = Value
            Me.Obj_EndSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property EndUtc() As Date
        Get
            ' As with StartUtc, the UTC view can fall on a different calendar day from the date
            ' that is written.
            Return Me.Obj_End.ToUniversalTime
        End Get
        Set(ByVal Value As Date)
            ' The input is converted to local time before storing, and Obj_EndSpecified is set so
            ' End is written.
            Me.Obj_End = Value.ToLocalTime
            Me.Obj_EndSpecified = True
        End Set
    End Property
End Class


''' <summary>
''' Serializer shape of a pre-validation request: repeated DataDigest and AccountAuthorisation
''' elements, plus unmapped extra elements kept in Any.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="PreValidationRequestType", [Namespace]:="http://www.ebics.org/H003"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class PreValidationRequestType

    ''' <summary>
    ''' Each DataDigestType in the collection becomes one DataDigest element directly under the
    ''' request element, in collection order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DataDigest", GetType(DataDigestType), ElementName:="DataDigest", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_DataDigestCollection As DataDigestTypeCollection

    <System.Xml.Serialization.XmlElementAttribute("AccountAuthorisation", GetType(PreValidationAccountAuthType), ElementName:="AccountAuthorisation", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_AccountAuthorisationCollection As PreValidationAccountAuthTypeCollection

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DataDigestCollection() As DataDigestTypeCollection
        Get
            ' Both collection getters create an empty collection on first read, so callers can Add
            ' straight away; an empty collection adds no elements to the output.
            If Obj_DataDigestCollection Is Nothing Then Obj_DataDigestCollection = New DataDigestTypeCollection
            Return Me.Obj_DataDigestCollection
        End Get
        Set(ByVal Value As DataDigestTypeCollection)
            Me.Obj_DataDigestCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AccountAuthorisationCollection() As PreValidationAccountAuthTypeCollection
        Get
            If Obj_AccountAuthorisationCollection Is Nothing Then Obj_AccountAuthorisationCollection = New PreValidationAccountAuthTypeCollection
            Return Me.Obj_AccountAuthorisationCollection
        End Get
        Set(ByVal Value As PreValidationAccountAuthTypeCollection)
            Me.Obj_AccountAuthorisationCollection = Value
        End Set
    End Property
End Class


''' <summary>
''' Serializer shape of an xmldsig Transforms element that holds repeated Transform children, with
''' list-style members that forward to the inner collection.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransformsType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class TransformsType

    ''' <summary>
    ''' Items are written as Transform elements in the xmldsig namespace, one per entry and in
    ''' collection order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Transform", GetType(Transform), ElementName:="Transform", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_TransformCollection As TransformCollection

    ''' <summary>
    ''' DispId -4 is the COM enumerator id, so COM clients can run For Each over the transforms.
    ''' Every forwarding member goes through the TransformCollection property, never the field, so
    ''' none of them meets Nothing.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(-4)> _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return Me.TransformCollection.GetEnumerator
    End Function

    ''' <summary>
    ''' Whatever the inner collection's Add returns is passed through unchanged.
    ''' </summary>
    Public Function Add(ByVal obj As Transform) As Transform
        Return Me.TransformCollection.Add(obj)
    End Function

    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Default Property Item(ByVal index As Integer) As Transform
        Get
            ' The index is handed to the inner collection as is; range checking and the index base
            ' are up to TransformCollection.
            Return Me.TransformCollection.Item(index)
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property Count() As Integer
        Get
            ' Reading Count on a fresh instance also creates the empty inner collection, so it
            ' returns the collection's count, normally 0, rather than failing.
            Return Me.TransformCollection.Count
        End Get
    End Property

    Public Sub Clear()
        ' Only the inner collection is emptied; the TransformCollection object itself stays in
        ' place.
        Me.TransformCollection.Clear()
    End Sub

    Public Function Remove(ByVal index As Integer) As Transform
        ' The item is looked up by position and then removed by reference. What the inner Remove
        ' does when the same Transform object sits at more than one position depends on
        ' TransformCollection.
        Dim o As Transform = Me.TransformCollection.Item(index)
        Dim ret As Transform = o
        ' The reference fetched before removal is returned, so the caller still holds the removed
        ' Transform.
        Me.TransformCollection.Remove(o)
        Return ret
    End Function

    ''' <summary>
    ''' An Integer argument binds to the Remove(Integer) overload above, so this overload handles
    ''' only object arguments.
    ''' </summary>
    Public Sub Remove(ByVal obj As Object)
        ' CType fails with an exception when obj is not a Transform.
        Me.TransformCollection.Remove(CType(obj, Transform))
    End Sub

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TransformCollection() As TransformCollection
        Get
            ' Created on first use so the forwarding members above can always call into a
            ' collection.
            If Obj_TransformCollection Is Nothing Then Obj_TransformCollection = New TransformCollection
            Return Me.Obj_TransformCollection
        End Get
        Set(ByVal Value As TransformCollection)
            Me.Obj_TransformCollection = Value
        End Set
    End Property
End Class

''' <summary>
''' Serializer shape of an S001 public key info: an optional X509Data element, an optional
''' PubKeyValue element and unmapped extras in Any.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="PubKeyInfoType2", [Namespace]:="http://www.ebics.org/S001"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class PubKeyInfoType2

    ''' <summary>
    ''' This child is placed in the xmldsig namespace while the enclosing type and PubKeyValue use
    ''' the S001 namespace, so each element is written with the prefix of its own namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("X509Data", GetType(X509Data), ElementName:="X509Data", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_X509Data As X509Data

    <System.Xml.Serialization.XmlElementAttribute("PubKeyValue", GetType(PubKeyValueType), ElementName:="PubKeyValue", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/S001"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_PubKeyValue As PubKeyValueType

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property X509Data() As X509Data
        Get
            ' First-read creation means that just reading X509Data makes an empty X509Data element
            ' appear in the output; the same holds for PubKeyValue below.
            If Obj_X509Data Is Nothing Then Obj_X509Data = New X509Data
            Return Me.Obj_X509Data
        End Get
        Set(ByVal Value As X509Data)
            Me.Obj_X509Data = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PubKeyValue() As PubKeyValueType
        Get
            If Obj_PubKeyValue Is Nothing Then Obj_PubKeyValue = New PubKeyValueType
            Return Me.Obj_PubKeyValue
        End Get
        Set(ByVal Value As PubKeyValueType)
            Me.Obj_PubKeyValue = Value
        End Set
    End Property
End Class


''' <summary>
''' Common order header members for concrete order detail types; being MustInherit, it is only ever
''' created through a derived class.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrderDetailsType", [Namespace]:="http://www.ebics.org/H003"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public MustInherit Class OrderDetailsType

    ''' <summary>
    ''' Unlike most class-typed members here, the OrderType getter below does no first-read creation
    ''' and returns the field as is.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrderType", GetType(OrderTType), ElementName:="OrderType", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderType As OrderTType

    <System.Xml.Serialization.XmlElementAttribute("OrderID", ElementName:="OrderID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderID As String

    <System.Xml.Serialization.XmlElementAttribute("OrderAttribute", ElementName:="OrderAttribute", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderAttribute As OrderAttributeType

    ''' <summary>
    ''' The serializer pairs this flag with Obj_OrderAttribute by name: while it is False,
    ''' OrderAttribute is left out of the output whatever value the field holds.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderAttributeSpecified As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderType() As OrderTType
        Get
            Return Me.Obj_OrderType
        End Get
        Set(ByVal Value As OrderTType)
            Me.Obj_OrderType = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderID() As String
        Get
            Return Me.Obj_OrderID
        End Get
        Set(ByVal Value As String)
            Me.Obj_OrderID = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderAttribute() As OrderAttributeType
        Get
            ' The getter neither creates a default value nor checks the Specified flag, so callers
            ' cannot tell from it alone whether the attribute will be written.
            Return Me.Obj_OrderAttribute
        End Get
        Set(ByVal Value As OrderAttributeType)
            Me.Obj_OrderAttribute = Value
            ' Setting the flag here means only writes through the property, or a deserialized
            ' element, put OrderAttribute into the output; assigning Obj_OrderAttribute directly
            ' leaves it unwritten.
            Me.Obj_OrderAttributeSpecified = True
        End Set
    End Property
End Class

''' <summary>
''' Serializer shape of the HAA response order data: one OrderTypes string element plus unmapped
''' extras in Any.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="HAAResponseOrderDataType", [Namespace]:="http://www.ebics.org/H003"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HAAResponseOrderDataType

    ''' <summary>
    ''' The order types are held as one string; this class does not split it into separate entries.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrderTypes", ElementName:="OrderTypes", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderTypes As String

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderTypes() As String
        Get
            Return Me.Obj_OrderTypes
        End Get
        Set(ByVal Value As String)
            Me.Obj_OrderTypes = Value
        End Set
    End Property
End Class


''' <summary>
''' Serializer shape of a data transfer request: optional encryption info, signature data and order
''' data elements, plus unmapped extras.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataTransferRequestType", [Namespace]:="http://www.ebics.org/H003"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class DataTransferRequestType
    <System.Xml.Serialization.XmlElementAttribute("DataEncryptionInfo", GetType(DataEncryptionInfo), ElementName:="DataEncryptionInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_DataEncryptionInfo As DataEncryptionInfo

    <System.Xml.Serialization.XmlElementAttribute("SignatureData", GetType(SignatureData), ElementName:="SignatureData", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_SignatureData As SignatureData

    <System.Xml.Serialization.XmlElementAttribute("OrderData", GetType(OrderData), ElementName:="OrderData", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderData As OrderData

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DataEncryptionInfo() As DataEncryptionInfo
        Get
            ' Each of the three getters creates an empty part on first read, and from then on that
            ' part's element is written when the request is serialized.
            If Obj_DataEncryptionInfo Is Nothing Then Obj_DataEncryptionInfo = New DataEncryptionInfo
            Return Me.Obj_DataEncryptionInfo
        End Get
        Set(ByVal Value As DataEncryptionInfo)
            Me.Obj_DataEncryptionInfo = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SignatureData() As SignatureData
        Get
            If Obj_SignatureData Is Nothing Then Obj_SignatureData = New SignatureData
            Return Me.Obj_SignatureData
        End Get
        Set(ByVal Value As SignatureData)
            Me.Obj_SignatureData = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderData() As OrderData
        Get
            If Obj_OrderData Is Nothing Then Obj_OrderData = New OrderData
            Return Me.Obj_OrderData
        End Get
        Set(ByVal Value As OrderData)
            Me.Obj_OrderData = Value
        End Set
    End Property
End Class

''' <summary>
''' Extends DataEncryptionInfoType with an optional authenticate attribute on the same element.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="DataEncryptionInfo", [Namespace]:="http://www.ebics.org/H003"), _
 System.SerializableAttribute()> _
Public Class DataEncryptionInfo
    Inherits DataEncryptionInfoType

    ''' <summary>
    ''' Written as an unqualified XML attribute in boolean lexical form ("true" or "false"), but
    ''' only when the matching Specified flag is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean

    ''' <summary>
    ''' Left False unless set through the authenticate property or by reading an element that has
    ''' the attribute; while False, a False value and an absent attribute look the same in code.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal Value As Boolean)
            Me.Obj_authenticate = Value
            Me.Obj_authenticateSpecified = True
        End Set
    End Property
End Class

''' <summary>
''' Signature payload element: its text content is the string value, with an optional authenticate
''' attribute.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="SignatureData", [Namespace]:="http://www.ebics.org/H003"), _
 System.SerializableAttribute()> _
Public Class SignatureData

    <System.Xml.Serialization.XmlAttributeAttribute("authenticate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean", [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticate As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_authenticateSpecified As Boolean

    ''' <summary>
    ''' XmlText maps the string to the element's own text content rather than to a child element.
    ''' The string is written as is, so any encoding such as base64 has to be applied before it is
    ''' assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property authenticate() As Boolean
        Get
            Return Me.Obj_authenticate
        End Get
        Set(ByVal Value As Boolean)
            Me.Obj_authenticate = Value
            ' The flag is set by the same mechanism as in DataEncryptionInfo, so writing through
            ' the property always puts the attribute into the output.
            Me.Obj_authenticateSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal Value As String)
            Me.Obj_Value = Value
        End Set
    End Property
End Class

''' <summary>
''' Order payload element: text content in Value, with every attribute found on the element kept in
''' AnyAttr.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrderData", [Namespace]:="http://www.ebics.org/H003"), _
 System.SerializableAttribute()> _
Public Class OrderData
    ''' <summary>
    ''' No attribute is mapped by name in this class, so each attribute on an OrderData element
    ''' lands here on read and is written back from here on write.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public AnyAttr() As System.Xml.XmlAttribute

    <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Value As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Value() As String
        Get
            Return Me.Obj_Value
        End Get
        Set(ByVal Value As String)
            Me.Obj_Value = Value
        End Set
    End Property
End Class

''' <summary>
''' Serializer shape of FUL order parameters: the same Parameter and FileFormat mapping as
''' FDLOrderParamsType, but without a date range.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="FULOrderParamsType", [Namespace]:="http://www.ebics.org/H003"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class FULOrderParamsType

    <System.Xml.Serialization.XmlElementAttribute("Parameter", GetType(Parameter), ElementName:="Parameter", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_ParameterCollection As ParameterCollection

    <System.Xml.Serialization.XmlElementAttribute("FileFormat", GetType(FileFormatType), ElementName:="FileFormat", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_FileFormat As FileFormatType

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ParameterCollection() As ParameterCollection
        Get
            ' Reading either property creates its member; an empty parameter collection adds
            ' nothing to the output, but a created FileFormatType adds an empty FileFormat
            ' element.
            If Obj_ParameterCollection Is Nothing Then Obj_ParameterCollection = New ParameterCollection
            Return Me.Obj_ParameterCollection
        End Get
        Set(ByVal Value As ParameterCollection)
            Me.Obj_ParameterCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property FileFormat() As FileFormatType
        Get
            If Obj_FileFormat Is Nothing Then Obj_FileFormat = New FileFormatType
            Return Me.Obj_FileFormat
        End Get
        Set(ByVal Value As FileFormatType)
            Me.Obj_FileFormat = Value
        End Set
    End Property
End Class


''' <summary>
''' Serializer shape of HPD access parameters: repeated URL elements, the institute name, the host
''' id and unmapped extras.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="HPDAccessParamsType", [Namespace]:="http://www.ebics.org/H003"), System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HPDAccessParamsType

    ''' <summary>
    ''' Each URL entry becomes its own URL element inside the parent, in collection order, with no
    ''' wrapping list element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("URL", GetType(URL), ElementName:="URL", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_URLCollection As URLCollection

    ''' <summary>
    ''' DataType normalizedString only names the schema type for the serializer; the setter below
    ''' stores the string without changing its whitespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Institute", ElementName:="Institute", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="normalizedString", [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_Institute As String

    ''' <summary>
    ''' DataType token names the schema type; the value is stored and written as given, so a Nothing
    ''' HostID leaves the element out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("HostID", ElementName:="HostID", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003"), _
           System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_HostID As String

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property URLCollection() As URLCollection
        Get
            If Obj_URLCollection Is Nothing Then Obj_URLCollection = New URLCollection
            Return Me.Obj_URLCollection
        End Get
        Set(ByVal Value As URLCollection)
            Me.Obj_URLCollection = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Institute() As String
        Get
            Return Me.Obj_Institute
        End Get
        Set(ByVal Value As String)
            Me.Obj_Institute = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property HostID() As String
        Get
            Return Me.Obj_HostID
        End Get
        Set(ByVal Value As String)
            Me.Obj_HostID = Value
        End Set
    End Property
End Class
