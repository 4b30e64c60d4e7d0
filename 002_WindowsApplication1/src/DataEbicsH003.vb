''' <summary>
''' Typed list wrappers over ArrayList narrow Add, Insert, Remove and the indexer to one element
''' type, and HVTResponseOrderDataType is an XML message class that uses such a list. Each wrapper
''' stores its items in the untyped base list and casts them back on read, so the typed view only
''' holds if items go in through the typed members. Every wrapper in this file has a parameterless
''' Add that builds a default element, appends it and returns it, so a caller can fill a new entry
''' in place. HVTResponseOrderDataType lets XmlSerializer read and write its public fields, and its
''' ignored properties mirror those fields, one of them creating its collection on first read.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ReferenceCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As Reference) As Reference
        ' Appending through the base list and returning the same argument lets a caller write r =
        ' list.Add(New Reference) and keep working on the stored instance; Nothing is accepted and
        ' stored like any other item.
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Builds a default Reference and appends it at the end, so after the call Count has grown by
    ''' one and the new element sits at index Count - 1.
    ''' </summary>
    Public Function Add() As Reference
        Return Me.Add(New Reference)
    End Function

    ''' <summary>
    ''' Index may run from 0 to Count, where Count appends; any other value makes ArrayList throw
    ''' ArgumentOutOfRangeException, and the items from index onward move up by one.
    ''' </summary>
    Public Sub Insert(ByVal index As Integer, ByVal obj As Reference)
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' ArrayList.Remove finds the first item that Equals obj, deletes only that one, and does
    ''' nothing when no item matches.
    ''' </summary>
    Public Sub Remove(ByVal obj As Reference)
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As Reference
        Get
            ' DirectCast accepts a stored Reference or Nothing; an object of another type, added
            ' by code holding this list as a plain ArrayList or IList, makes this getter throw
            ' InvalidCastException, and an index outside 0 to Count - 1 throws
            ' ArgumentOutOfRangeException.
            Return DirectCast(MyBase.Item(index), Reference)
        End Get
        Set(ByVal value As Reference)
            ' Shadows hides the Object-typed base indexer only when the list is used through this
            ' class; the setter replaces an existing slot and never grows the list.
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Same wrapper shape as ReferenceCollection, with byte arrays as elements.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class SPKISexpCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As Byte()) As Byte()
        MyBase.Add(obj)
        Return obj
    End Function

    Public Function Add() As Byte()
        ' A new element is a zero-length array, not Nothing, so callers reading it get Length 0
        ' instead of a null reference.
        Return Me.Add(New Byte() {})
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As Byte())
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' Arrays compare by reference, so only the very array instance that was stored is removed;
    ''' another array holding the same bytes leaves the list unchanged.
    ''' </summary>
    Public Sub Remove(ByVal obj As Byte())
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As Byte()
        Get
            ' The cast back to Byte() gives the stored array itself, so changing its bytes changes
            ' the list's content too.
            Return DirectCast(MyBase.Item(index), Byte())
        End Get
        Set(ByVal value As Byte())
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Same wrapper shape for NationalAccountNumber elements.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class NationalAccountNumberCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As NationalAccountNumber) As NationalAccountNumber
        MyBase.Add(obj)
        Return obj
    End Function

    Public Function Add() As NationalAccountNumber
        ' Appends a default-constructed NationalAccountNumber and hands it back for filling.
        Return Me.Add(New NationalAccountNumber)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As NationalAccountNumber)
        MyBase.Insert(index, obj)
    End Sub

    Public Sub Remove(ByVal obj As NationalAccountNumber)
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As NationalAccountNumber
        Get
            ' Throws InvalidCastException if some other type reached the list through the base
            ' ArrayList.
            Return DirectCast(MyBase.Item(index), NationalAccountNumber)
        End Get
        Set(ByVal value As NationalAccountNumber)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Same wrapper shape for SignerInfoType elements.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class SignerInfoTypeCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As SignerInfoType) As SignerInfoType
        MyBase.Add(obj)
        Return obj
    End Function

    Public Function Add() As SignerInfoType
        ' The new SignerInfoType is appended at the end, after any existing signers.
        Return Me.Add(New SignerInfoType)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As SignerInfoType)
        MyBase.Insert(index, obj)
    End Sub

    Public Sub Remove(ByVal obj As SignerInfoType)
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As SignerInfoType
        Get
            Return DirectCast(MyBase.Item(index), SignerInfoType)
        End Get
        Set(ByVal value As SignerInfoType)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Same wrapper shape for FirstOrderInfoAccountInfoBankCode elements.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class FirstOrderInfoAccountInfoBankCodeCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As FirstOrderInfoAccountInfoBankCode) As FirstOrderInfoAccountInfoBankCode
        MyBase.Add(obj)
        Return obj
    End Function

    Public Function Add() As FirstOrderInfoAccountInfoBankCode
        Return Me.Add(New FirstOrderInfoAccountInfoBankCode)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As FirstOrderInfoAccountInfoBankCode)
        MyBase.Insert(index, obj)
    End Sub

    Public Sub Remove(ByVal obj As FirstOrderInfoAccountInfoBankCode)
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As FirstOrderInfoAccountInfoBankCode
        Get
            ' Nothing stored at this index comes back as Nothing, since DirectCast lets a null
            ' reference through.
            Return DirectCast(MyBase.Item(index), FirstOrderInfoAccountInfoBankCode)
        End Get
        Set(ByVal value As FirstOrderInfoAccountInfoBankCode)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Same wrapper shape, with the bracketed identifier [Object] as the element type.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ObjectCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As [Object]) As [Object]
        MyBase.Add(obj)
        Return obj
    End Function

    Public Function Add() As [Object]
        ' The escaped name is used as it stands; the new element is appended and returned.
        Return Me.Add(New [Object])
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As [Object])
        MyBase.Insert(index, obj)
    End Sub

    Public Sub Remove(ByVal obj As [Object])
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As [Object]
        Get
            ' The cast goes to the bracketed type, so a stored item of any other type fails here.
            Return DirectCast(MyBase.Item(index), [Object])
        End Get
        Set(ByVal value As [Object])
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Same wrapper shape for AccountInfo elements.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AccountInfoCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As AccountInfo) As AccountInfo
        MyBase.Add(obj)
        Return obj
    End Function

    Public Function Add() As AccountInfo
        ' Appends a default AccountInfo at index Count - 1 and returns it.
        Return Me.Add(New AccountInfo)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As AccountInfo)
        MyBase.Insert(index, obj)
    End Sub

    Public Sub Remove(ByVal obj As AccountInfo)
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As AccountInfo
        Get
            Return DirectCast(MyBase.Item(index), AccountInfo)
        End Get
        Set(ByVal value As AccountInfo)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Same wrapper shape for RetrievalMethod elements, used by KeyInfoType.RetrievalMethodCollection.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class RetrievalMethodCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As RetrievalMethod) As RetrievalMethod
        MyBase.Add(obj)
        Return obj
    End Function

    Public Function Add() As RetrievalMethod
        ' The default RetrievalMethod goes at the end of the list.
        Return Me.Add(New RetrievalMethod)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As RetrievalMethod)
        MyBase.Insert(index, obj)
    End Sub

    Public Sub Remove(ByVal obj As RetrievalMethod)
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As RetrievalMethod
        Get
            Return DirectCast(MyBase.Item(index), RetrievalMethod)
        End Get
        Set(ByVal value As RetrievalMethod)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Same wrapper shape for SignatureProperty elements.
''' </summary>
<System.Serializable()> _
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class SignaturePropertyCollection
    Inherits System.Collections.ArrayList

    ' Methods
    Public Function Add(ByVal obj As SignatureProperty) As SignatureProperty
        MyBase.Add(obj)
        Return obj
    End Function

    Public Function Add() As SignatureProperty
        Return Me.Add(New SignatureProperty)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As SignatureProperty)
        MyBase.Insert(index, obj)
    End Sub

    Public Sub Remove(ByVal obj As SignatureProperty)
        ' Removes the first SignatureProperty that Equals obj; a missing item is ignored without
        ' error.
        MyBase.Remove(obj)
    End Sub

    ' Properties
    Default Public Shadows Property Item(ByVal index As Integer) As SignatureProperty
        Get
            Return DirectCast(MyBase.Item(index), SignatureProperty)
        End Get
        Set(ByVal value As SignatureProperty)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

<System.Serializable()> _
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVTResponseOrderDataType", [Namespace]:="http://www.ebics.org/H003")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class HVTResponseOrderDataType

    ''' <summary>
    ''' The count is held as text even though the schema type is nonNegativeInteger; nothing in this
    ''' class checks that it is a number or that it matches how many OrderInfo entries are present.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="NumOrderInfos", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="nonNegativeInteger", [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_NumOrderInfos As String

    ''' <summary>
    ''' XmlElement on a collection field makes XmlSerializer write each HVTOrderInfoType as its own
    ''' OrderInfo element directly inside this type, with no wrapper element; an empty or Nothing
    ''' collection writes no OrderInfo at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(HVTOrderInfoType), ElementName:="OrderInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Obj_OrderInfoCollection As HVTOrderInfoTypeCollection

    ''' <summary>
    ''' Receives child elements the serializer cannot map to a field when reading, and writes them
    ''' back when serializing, so unknown content survives a round trip.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    ''' <summary>
    ''' XmlIgnore on the properties keeps each value from being serialized twice; only the Obj_
    ''' fields reach the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NumOrderInfos() As String
        Get
            Return Me.Obj_NumOrderInfos
        End Get
        Set(ByVal Value As String)
            Me.Obj_NumOrderInfos = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property OrderInfoCollection() As HVTOrderInfoTypeCollection
        Get
            ' The first read replaces Nothing with an empty collection so callers can Add without
            ' a null check; after deserialization it returns the list the serializer filled.
            If (Me.Obj_OrderInfoCollection Is Nothing) Then
                Me.Obj_OrderInfoCollection = New HVTOrderInfoTypeCollection
            End If
            Return Me.Obj_OrderInfoCollection
        End Get
        Set(ByVal Value As HVTOrderInfoTypeCollection)
            Me.Obj_OrderInfoCollection = Value
        End Set
    End Property
End Class
