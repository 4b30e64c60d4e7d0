' Declares the XML-serializable object model for a request and response whose root elements are
' ebicsHEVRequest and ebicsHEVResponse, along with strongly typed ArrayList collections for many
' element types. Each data class keeps its serialized state in public Obj_ fields that carry
' XmlElement, XmlAttribute or XmlText attributes. Matching properties are marked XmlIgnore, so
' code can use them without the value being written twice. The response creates its return code
' and version list on first read through those properties, so reading one before serializing can
' change the output. Each collection wraps ArrayList with typed Add, Insert, Remove and an indexer
' that casts the stored Object back to the element type.
Option Explicit On 
Option Strict On
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
#Region "System.Collections.ArrayList derived Collections"

''' <summary>
''' Holds the repeated VersionNumber elements of a response. XmlSerializer treats an ICollection as
''' a list of the indexer's return type, so the typed Item and the Add(VersionNumber) overload
''' together make it read and write VersionNumber items.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class VersionNumberCollection
    Inherits System.Collections.ArrayList

    ''' <summary>
    ''' Appends the caller's own instance, not a copy, and returns it so the caller can keep
    ''' configuring it. This Add is declared without Overloads, so in VB it shadows the base
    ''' Add(Object) by name: through a VersionNumberCollection reference only the typed overloads
    ''' are visible.
    ''' </summary>
    Public Function Add(ByVal obj As VersionNumber) As VersionNumber
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Builds a VersionNumber whose field initializers already hold the default protocol version
    ''' and value, appends it, and returns it. For example, Add().Value = v changes only the text
    ''' and keeps the default attribute.
    ''' </summary>
    Public Function Add() As VersionNumber
        Return Add(New VersionNumber)
    End Function
    ''' <summary>
    ''' ArrayList accepts indexes 0 through Count, and Count means append. With three items,
    ''' Insert(1, v) puts v at 1 and moves the old items 1 and 2 to 2 and 3. Any other index throws
    ''' ArgumentOutOfRangeException. Because it is declared Overloads, the base Insert(Integer,
    ''' Object) can still be called on this type.
    ''' </summary>
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As VersionNumber)
        MyBase.Insert(index, obj)
    End Sub
    ''' <summary>
    ''' Removes only the first element that Equals obj. VersionNumber does not override Equals, so
    ''' this is reference identity: a separate object with the same values stays in the list. An
    ''' absent object leaves the list unchanged and raises no error.
    ''' </summary>
    Public Overloads Sub Remove(ByVal obj As VersionNumber)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As VersionNumber
        Get
            ' The CType cast turns the stored Object back into a VersionNumber. A Nothing slot
            ' returns Nothing. An element of another type, added through the base ArrayList
            ' members, makes this getter throw InvalidCastException.
            Return CType(MyBase.Item(index), VersionNumber)
        End Get
        Set(ByVal Value As VersionNumber)
            ' Replaces the element already at index. Valid indexes are 0 to Count - 1, so the
            ' setter cannot be used to append.
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


#End Region

#Region "GeneratedCodeNew1"

''' <summary>
''' Content of the response document. Serialization at document level goes through ebicsHEVResponse,
''' which adds only the root element name and namespace on top of these members.
''' </summary>
<Serializable(), _
XmlType(TypeName:="HEVResponseDataType", Namespace:="http://www.ebics.org/H000"), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class HEVResponseDataType
    ''' <summary>
    ''' Written as a namespace-qualified SystemReturnCode child element. IsNullable False means a
    ''' Nothing field is left out entirely rather than written as a nil element.
    ''' </summary>
    <XmlElement(Type:=GetType(SystemReturnCodeType), _
              ElementName:="SystemReturnCode", _
              IsNullable:=False, _
              [Form]:=Schema.XmlSchemaForm.Qualified, _
              [Namespace]:="http://www.ebics.org/H000"), _
              EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Obj_SystemReturnCode As SystemReturnCodeType

    ''' <summary>
    ''' Because XmlElement sits on a collection member, each item is written as its own
    ''' VersionNumber element directly under the parent, with no wrapping list element. Two items
    ''' give two sibling VersionNumber elements. An empty collection and Nothing both write no
    ''' VersionNumber element at all.
    ''' </summary>
    <XmlElement(Type:=GetType(VersionNumber), _
                ElementName:="VersionNumber", _
            IsNullable:=False, _
            [Form]:=Schema.XmlSchemaForm.Qualified, _
            [Namespace]:="http://www.ebics.org/H000"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Obj_VersionNumberCollection As VersionNumberCollection

    ''' <summary>
    ''' When reading, any child element that matches no other member is gathered here as a raw
    ''' XmlElement. When writing, these elements are emitted again, so unknown content survives
    ''' reading, changing and saving.
    ''' </summary>
    <XmlAnyElement()> _
    Public [Any]() As XmlElement

#Region "Helper Properties"

<XmlIgnore()> _
Public Property SystemReturnCode() As SystemReturnCodeType
    Get
        ' Creates an empty SystemReturnCodeType the first time the property is read while the
        ' field is Nothing. As a side effect, merely reading the property makes the serializer
        ' write a SystemReturnCode element from then on, even if it was absent before.
        If Obj_SystemReturnCode Is Nothing Then
            Obj_SystemReturnCode = New SystemReturnCodeType
        End If
        Return Obj_SystemReturnCode
    End Get
    Set(ByVal Value As SystemReturnCodeType)
        ' Assigning Nothing removes the element from the output again. The next read of the getter
        ' then creates a fresh empty instance.
        Obj_SystemReturnCode = Value
    End Set
End Property


<XmlIgnore()> _
Public Property VersionNumberCollection() As VersionNumberCollection
    Get
        ' Created on demand in the same way as the return code. Here the creation does not change
        ' the output, because an empty collection writes no elements.
        If Obj_VersionNumberCollection Is Nothing Then
            Obj_VersionNumberCollection = New VersionNumberCollection
        End If
        Return Obj_VersionNumberCollection
    End Get
    Set(ByVal Value As VersionNumberCollection)
        ' Stores the caller's collection instance itself, so later changes the caller makes to
        ' that collection show up in this object.
        Obj_VersionNumberCollection = Value
    End Set
End Property

#End Region
End Class

#End Region

''' <summary>
''' One version entry: the element's text is the version value and the ProtocolVersion attribute
''' tags it. XmlSerializer builds it with the default constructor, so the field initializers apply
''' before any values from the XML are assigned.
''' </summary>
<Serializable(), _
XmlType(TypeName:="VersionNumber", Namespace:="http://www.ebics.org/H000")> _
Public Class VersionNumber
    <XmlAttribute(AttributeName:="ProtocolVersion", _
    [Form]:=Schema.XmlSchemaForm.Unqualified, DataType:="token", Namespace:="http://www.ebics.org/H000"), _
    EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Obj_ProtocolVersion As String = "H003"

    <XmlText(DataType:="string"), _
    EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Obj_Value As String = "02.40"

#Region "Helper Properties"

''' <summary>
''' Reads and writes the attribute field directly, with no validation and no on-demand creation.
''' </summary>
<XmlIgnore()> _
Public Property ProtocolVersion() As String
    Get
        Return Obj_ProtocolVersion
    End Get
    Set(ByVal Value As String)
        Obj_ProtocolVersion = Value
    End Set
End Property


<XmlIgnore()> _
Public Property Value() As String
    Get
        Return Obj_Value
    End Get
    Set(ByVal Value As String)
        ' Inside this setter, Value refers to the setter parameter, which hides the property of
        ' the same name. The line therefore stores the incoming string and does not call the
        ' property again.
        Obj_Value = Value
    End Set
End Property

#End Region
End Class

#Region "Generated Code"

''' <summary>
''' Request content: a host identifier and any extra elements. Document-level serialization goes
''' through ebicsHEVRequest.
''' </summary>
<Serializable(), _
XmlType(TypeName:="HEVRequestDataType", Namespace:="http://www.ebics.org/H000"), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class HEVRequestDataType
    <XmlElement(ElementName:="HostID", _
    IsNullable:=False, _
    [Form]:=Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H000"), _
    EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Obj_HostID As String

    ''' <summary>
    ''' Collects unmatched child elements of a request on read and writes them back on save, just as
    ''' the response does.
    ''' </summary>
    <XmlAnyElement()> _
    Public [Any]() As XmlElement

#Region "Helper Properties"

<XmlIgnore()> _
Public Property HostID() As String
    Get
        Return Obj_HostID
    End Get
    Set(ByVal Value As String)
        Obj_HostID = Value
    End Set
End Property

#End Region
End Class


''' <summary>
''' Return code block of the response, holding two optional string elements. The empty instance that
''' HEVResponseDataType creates on demand has both fields Nothing, so it serializes as an empty
''' SystemReturnCode element.
''' </summary>
<Serializable(), _
XmlType(TypeName:="SystemReturnCodeType", Namespace:="http://www.ebics.org/H000"), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class SystemReturnCodeType
    <XmlElement(ElementName:="ReturnCode", _
    IsNullable:=False, _
    [Form]:=Schema.XmlSchemaForm.Qualified, DataType:="token", Namespace:="http://www.ebics.org/H000"), _
    EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Obj_ReturnCode As String

    <XmlElement(ElementName:="ReportText", _
    IsNullable:=False, _
    [Form]:=Schema.XmlSchemaForm.Qualified, DataType:="normalizedString", Namespace:="http://www.ebics.org/H000"), _
    EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Obj_ReportText As String

#Region "Helper Properties"

<XmlIgnore()> _
Public Property ReturnCode() As String
    Get
        Return Obj_ReturnCode
    End Get
    Set(ByVal Value As String)
        Obj_ReturnCode = Value
    End Set
End Property

<XmlIgnore()> _
Public Property ReportText() As String
    Get
        Return Obj_ReportText
    End Get
    Set(ByVal Value As String)
        Obj_ReportText = Value
    End Set
End Property

#End Region
End Class


''' <summary>
''' Adds no members. The base data type carries no XmlRoot, so this subclass is what gives a
''' serialized request its ebicsHEVRequest root element in the shared namespace. Construct
''' XmlSerializer with GetType(ebicsHEVRequest) to use it.
''' </summary>
<Serializable(), _
XmlRoot(ElementName:="ebicsHEVRequest", Namespace:="http://www.ebics.org/H000", IsNullable:=False)> _
Public Class ebicsHEVRequest
    Inherits HEVRequestDataType
End Class


''' <summary>
''' Deserializing a document with an XmlSerializer built for this type yields an object whose
''' inherited helper properties read the parsed fields.
''' </summary>
<Serializable(), _
XmlRoot(ElementName:="ebicsHEVResponse", Namespace:="http://www.ebics.org/H000", IsNullable:=False)> _
Public Class ebicsHEVResponse
    Inherits HEVResponseDataType
End Class


''' <summary>
''' Same typed ArrayList wrapper as VersionNumberCollection, here for AccountTypeAccountNumber. The
''' parameterless Add compiles only because that element type has an accessible parameterless
''' constructor.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class AccountTypeAccountNumberCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As AccountTypeAccountNumber) As AccountTypeAccountNumber
        MyBase.Add(obj)
        ' Returns the argument itself, so changes made through the returned reference affect the
        ' stored element.
        Return obj
    End Function
    Public Function Add() As AccountTypeAccountNumber
        Return Add(New AccountTypeAccountNumber)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AccountTypeAccountNumber)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As AccountTypeAccountNumber)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As AccountTypeAccountNumber
        Get
            Return CType(MyBase.Item(index), AccountTypeAccountNumber)
        End Get
        Set(ByVal Value As AccountTypeAccountNumber)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Members such as Count, Clear and RemoveAt come straight from ArrayList and are not overridden.
''' Elements stay in insertion order, which is the order a serializer walks them.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class HVTAccountInfoTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As HVTAccountInfoType) As HVTAccountInfoType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As HVTAccountInfoType
        Return Add(New HVTAccountInfoType)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As HVTAccountInfoType)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As HVTAccountInfoType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As HVTAccountInfoType
        Get
            Return CType(MyBase.Item(index), HVTAccountInfoType)
        End Get
        Set(ByVal Value As HVTAccountInfoType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Add accepts Nothing: ArrayList stores a Nothing slot, which counts toward Count, and the indexer
''' returns Nothing for that index.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class FirstOrderInfoAccountInfoAccountNumberCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As FirstOrderInfoAccountInfoAccountNumber) As FirstOrderInfoAccountInfoAccountNumber
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As FirstOrderInfoAccountInfoAccountNumber
        Return Add(New FirstOrderInfoAccountInfoAccountNumber)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As FirstOrderInfoAccountInfoAccountNumber)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As FirstOrderInfoAccountInfoAccountNumber)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As FirstOrderInfoAccountInfoAccountNumber
        Get
            Return CType(MyBase.Item(index), FirstOrderInfoAccountInfoAccountNumber)
        End Get
        Set(ByVal Value As FirstOrderInfoAccountInfoAccountNumber)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' The inherited Contains and IndexOf take Object and compare with Equals. They therefore accept
''' any value, and for element types without their own Equals they match by reference.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class X509DataCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As X509Data) As X509Data
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As X509Data
        Return Add(New X509Data)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As X509Data)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As X509Data)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As X509Data
        Get
            Return CType(MyBase.Item(index), X509Data)
        End Get
        Set(ByVal Value As X509Data)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Being Serializable lets the list be binary-serialized inside an enclosing object, provided the
''' elements stored in it are serializable as well.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class DataDigestTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As DataDigestType) As DataDigestType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As DataDigestType
        Return Add(New DataDigestType)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As DataDigestType)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As DataDigestType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As DataDigestType
        Get
            Return CType(MyBase.Item(index), DataDigestType)
        End Get
        Set(ByVal Value As DataDigestType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class OrderSignatureDataCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As OrderSignatureData) As OrderSignatureData
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Each call creates and appends a new instance, so calling Add() twice leaves two distinct
    ''' default objects in the list.
    ''' </summary>
    Public Function Add() As OrderSignatureData
        Return Add(New OrderSignatureData)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As OrderSignatureData)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As OrderSignatureData)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As OrderSignatureData
        Get
            Return CType(MyBase.Item(index), OrderSignatureData)
        End Get
        Set(ByVal Value As OrderSignatureData)
            ' Overwrites the reference in that slot. The previous object is no longer in the list,
            ' but any other references to it stay valid.
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class AccountTypeNationalAccountNumberCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As AccountTypeNationalAccountNumber) As AccountTypeNationalAccountNumber
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As AccountTypeNationalAccountNumber
        Return Add(New AccountTypeNationalAccountNumber)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AccountTypeNationalAccountNumber)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As AccountTypeNationalAccountNumber)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As AccountTypeNationalAccountNumber
        Get
            Return CType(MyBase.Item(index), AccountTypeNationalAccountNumber)
        End Get
        Set(ByVal Value As AccountTypeNationalAccountNumber)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' A typed list of plain strings, so it has no parameterless Add.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class MgmtDataCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As String) As String
        MyBase.Add(obj)
        Return obj
    End Function
    'Doesn't handle simple types, unless restricted with enumerated values
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As String)
        ' Strings compare by value, so Remove("a") removes the first element equal to "a" even if
        ' it is a different String instance.
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As String
        Get
            ' Under Option Strict the cast is needed to return String. A non-string element stored
            ' through the base members makes this getter throw InvalidCastException.
            Return CType(MyBase.Item(index), String)
        End Get
        Set(ByVal Value As String)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of FirstOrderInfoAccountInfoNationalAccountNumber. Removing an object that is not in
''' the list leaves Count unchanged and raises no exception.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class FirstOrderInfoAccountInfoNationalAccountNumberCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As FirstOrderInfoAccountInfoNationalAccountNumber) As FirstOrderInfoAccountInfoNationalAccountNumber
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As FirstOrderInfoAccountInfoNationalAccountNumber
        Return Add(New FirstOrderInfoAccountInfoNationalAccountNumber)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As FirstOrderInfoAccountInfoNationalAccountNumber)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As FirstOrderInfoAccountInfoNationalAccountNumber)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As FirstOrderInfoAccountInfoNationalAccountNumber
        Get
            Return CType(MyBase.Item(index), FirstOrderInfoAccountInfoNationalAccountNumber)
        End Get
        Set(ByVal Value As FirstOrderInfoAccountInfoNationalAccountNumber)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Insert at index Count appends. On an empty list Insert(0, x) succeeds, while Insert(1, x) throws
''' ArgumentOutOfRangeException.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class HVZOrderDetailsTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As HVZOrderDetailsType) As HVZOrderDetailsType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As HVZOrderDetailsType
        Return Add(New HVZOrderDetailsType)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As HVZOrderDetailsType)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As HVZOrderDetailsType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As HVZOrderDetailsType
        Get
            Return CType(MyBase.Item(index), HVZOrderDetailsType)
        End Get
        Set(ByVal Value As HVZOrderDetailsType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' On an empty collection the indexer throws ArgumentOutOfRangeException for every index, including
''' 0. Check Count first.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class PreValidationAccountAuthTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As PreValidationAccountAuthType) As PreValidationAccountAuthType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As PreValidationAccountAuthType
        Return Add(New PreValidationAccountAuthType)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As PreValidationAccountAuthType)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As PreValidationAccountAuthType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As PreValidationAccountAuthType
        Get
            Return CType(MyBase.Item(index), PreValidationAccountAuthType)
        End Get
        Set(ByVal Value As PreValidationAccountAuthType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Because Add returns its argument, adding and setting can happen in one expression, such as
''' Add().SomeField = x, with no temporary variable.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class AccountTypeBankCodeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As AccountTypeBankCode) As AccountTypeBankCode
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As AccountTypeBankCode
        Return Add(New AccountTypeBankCode)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AccountTypeBankCode)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As AccountTypeBankCode)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As AccountTypeBankCode
        Get
            Return CType(MyBase.Item(index), AccountTypeBankCode)
        End Get
        Set(ByVal Value As AccountTypeBankCode)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' The underlying ArrayList grows its capacity as needed. None of these wrappers checks a maximum
''' number of elements.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class DescriptionCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As Description) As Description
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As Description
        Return Add(New Description)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Description)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As Description)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As Description
        Get
            Return CType(MyBase.Item(index), Description)
        End Get
        Set(ByVal Value As Description)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of Parameter elements. Apart from the typed Add, Insert, Remove and Item, every
''' member is the ArrayList original working on Object.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class ParameterCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As Parameter) As Parameter
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As Parameter
        Return Add(New Parameter)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Parameter)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As Parameter)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As Parameter
        Get
            Return CType(MyBase.Item(index), Parameter)
        End Get
        Set(ByVal Value As Parameter)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Insert is the only typed member here that can place an element anywhere other than the end. The
''' typed Add always appends.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class TransformCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As Transform) As Transform
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As Transform
        Return Add(New Transform)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Transform)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As Transform)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As Transform
        Get
            Return CType(MyBase.Item(index), Transform)
        End Get
        Set(ByVal Value As Transform)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of PGPData. The inherited ToArray(GetType(PGPData)) returns a typed array snapshot;
''' later changes to the list do not affect it.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class PGPDataCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As PGPData) As PGPData
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As PGPData
        Return Add(New PGPData)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As PGPData)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As PGPData)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As PGPData
        Get
            Return CType(MyBase.Item(index), PGPData)
        End Get
        Set(ByVal Value As PGPData)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of HVUOrderDetailsType, following the same Add, Insert, Remove and indexer pattern as
''' the others.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class HVUOrderDetailsTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As HVUOrderDetailsType) As HVUOrderDetailsType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As HVUOrderDetailsType
        Return Add(New HVUOrderDetailsType)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As HVUOrderDetailsType)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As HVUOrderDetailsType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As HVUOrderDetailsType
        Get
            Return CType(MyBase.Item(index), HVUOrderDetailsType)
        End Get
        Set(ByVal Value As HVUOrderDetailsType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of NationalBankCode. The inherited Sort compares elements through IComparable, so
''' with two or more elements it throws unless the element type implements it.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class NationalBankCodeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As NationalBankCode) As NationalBankCode
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As NationalBankCode
        Return Add(New NationalBankCode)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As NationalBankCode)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As NationalBankCode)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As NationalBankCode
        Get
            Return CType(MyBase.Item(index), NationalBankCode)
        End Get
        Set(ByVal Value As NationalBankCode)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of AccountTypeNationalBankCode. Duplicates are allowed: adding the same instance
''' twice stores it twice, and one Remove takes out only the first occurrence.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class AccountTypeNationalBankCodeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As AccountTypeNationalBankCode) As AccountTypeNationalBankCode
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As AccountTypeNationalBankCode
        Return Add(New AccountTypeNationalBankCode)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AccountTypeNationalBankCode)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As AccountTypeNationalBankCode)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As AccountTypeNationalBankCode
        Get
            Return CType(MyBase.Item(index), AccountTypeNationalBankCode)
        End Get
        Set(ByVal Value As AccountTypeNationalBankCode)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of URL objects rather than plain strings, so the parameterless Add creates a new URL
''' instance.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class URLCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As URL) As URL
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As URL
        Return Add(New URL)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As URL)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As URL)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As URL
        Get
            Return CType(MyBase.Item(index), URL)
        End Get
        Set(ByVal Value As URL)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of OrderSignature. Its default Add() appends an object with whatever initial state
''' that type's constructor gives it.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class OrderSignatureCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As OrderSignature) As OrderSignature
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As OrderSignature
        Return Add(New OrderSignature)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As OrderSignature)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As OrderSignature)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As OrderSignature
        Get
            Return CType(MyBase.Item(index), OrderSignature)
        End Get
        Set(ByVal Value As OrderSignature)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of AuthOrderInfoType. The setter and Remove work on references, so a caller holding
''' an element can still change it after it is removed.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class AuthOrderInfoTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As AuthOrderInfoType) As AuthOrderInfoType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As AuthOrderInfoType
        Return Add(New AuthOrderInfoType)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AuthOrderInfoType)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As AuthOrderInfoType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As AuthOrderInfoType
        Get
            Return CType(MyBase.Item(index), AuthOrderInfoType)
        End Get
        Set(ByVal Value As AuthOrderInfoType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of KeyValue. Lookups are by position only; nothing here indexes elements by key.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class KeyValueCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As KeyValue) As KeyValue
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As KeyValue
        Return Add(New KeyValue)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As KeyValue)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As KeyValue)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As KeyValue
        Get
            Return CType(MyBase.Item(index), KeyValue)
        End Get
        Set(ByVal Value As KeyValue)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' A string list like MgmtDataCollection. Nothing and the empty string are stored as separate,
''' distinct entries.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class XPathCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As String) As String
        MyBase.Add(obj)
        Return obj
    End Function
    'Doesn't handle simple types, unless restricted with enumerated values
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As String)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As String
        Get
            ' A Nothing entry comes back as Nothing; CType does not turn it into an empty string.
            Return CType(MyBase.Item(index), String)
        End Get
        Set(ByVal Value As String)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of UserInfoType. Insert with an index below 0 or above Count throws
''' ArgumentOutOfRangeException, just as in the other wrappers.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class UserInfoTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As UserInfoType) As UserInfoType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As UserInfoType
        Return Add(New UserInfoType)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As UserInfoType)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As UserInfoType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As UserInfoType
        Get
            Return CType(MyBase.Item(index), UserInfoType)
        End Get
        Set(ByVal Value As UserInfoType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of BankCode. Because BankCode is a class, Add(obj) stores a reference, so later
''' changes to obj show up through the indexer.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class BankCodeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As BankCode) As BankCode
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As BankCode
        Return Add(New BankCode)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As BankCode)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As BankCode)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As BankCode
        Get
            Return CType(MyBase.Item(index), BankCode)
        End Get
        Set(ByVal Value As BankCode)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of SPKIData, with the typed Add, Insert, Remove and indexer forwarding unchanged to
''' ArrayList.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class SPKIDataCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As SPKIData) As SPKIData
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As SPKIData
        Return Add(New SPKIData)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As SPKIData)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As SPKIData)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As SPKIData
        Get
            Return CType(MyBase.Item(index), SPKIData)
        End Get
        Set(ByVal Value As SPKIData)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of FirstOrderInfoAccountInfoNationalBankCode. Its parameterless Add appends a
''' default-constructed instance and returns it.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class FirstOrderInfoAccountInfoNationalBankCodeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As FirstOrderInfoAccountInfoNationalBankCode) As FirstOrderInfoAccountInfoNationalBankCode
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As FirstOrderInfoAccountInfoNationalBankCode
        Return Add(New FirstOrderInfoAccountInfoNationalBankCode)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As FirstOrderInfoAccountInfoNationalBankCode)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As FirstOrderInfoAccountInfoNationalBankCode)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As FirstOrderInfoAccountInfoNationalBankCode
        Get
            Return CType(MyBase.Item(index), FirstOrderInfoAccountInfoNationalBankCode)
        End Get
        Set(ByVal Value As FirstOrderInfoAccountInfoNationalBankCode)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of AccountNumber. IndexOf, inherited and typed as Object, returns -1 when the element
''' is not present.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class AccountNumberCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As AccountNumber) As AccountNumber
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As AccountNumber
        Return Add(New AccountNumber)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AccountNumber)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As AccountNumber)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As AccountNumber
        Get
            Return CType(MyBase.Item(index), AccountNumber)
        End Get
        Set(ByVal Value As AccountNumber)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of HVTOrderInfoType. RemoveAt(i), inherited from ArrayList, moves every later element
''' down by one index.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class HVTOrderInfoTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As HVTOrderInfoType) As HVTOrderInfoType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As HVTOrderInfoType
        Return Add(New HVTOrderInfoType)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As HVTOrderInfoType)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As HVTOrderInfoType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As HVTOrderInfoType
        Get
            Return CType(MyBase.Item(index), HVTOrderInfoType)
        End Get
        Set(ByVal Value As HVTOrderInfoType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class


''' <summary>
''' Typed list of UserPermissionType, the last of the wrappers, built on the same ArrayList pattern
''' as the rest.
''' </summary>
<Serializable(), _
EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class UserPermissionTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As UserPermissionType) As UserPermissionType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As UserPermissionType
        Return Add(New UserPermissionType)
    End Function
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As UserPermissionType)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As UserPermissionType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As UserPermissionType
        Get
            Return CType(MyBase.Item(index), UserPermissionType)
        End Get
        Set(ByVal Value As UserPermissionType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

#End Region
