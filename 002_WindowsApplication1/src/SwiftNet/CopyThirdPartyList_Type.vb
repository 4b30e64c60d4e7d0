' XML type for a list of third-party distinguished names, each written as a qualified ThirdPartyDN
' string element. The class wraps a ThirdPartyDNCollection and passes enumeration, indexing,
' counting, adding, clearing and removal to it. The ThirdPartyDNCollection property creates the
' collection on first access, so these members do not see Nothing before anything has been added.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Namespace SwiftNet
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CopyThirdPartyList_Type", Namespace:="urn:swift:sag:xsd:fta.param.1.0"), _
  System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public Class CopyThirdPartyList_Type
    ''' <summary>
    ''' This is the field the serializer reads and writes. Code should go through
    ''' ThirdPartyDNCollection, which creates the collection when the field is empty.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ThirdPartyDN", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:swift:sag:xsd:fta.param.1.0", type:=GetType(String), IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public __ThirdPartyDNCollection As ThirdPartyDNCollection

    ''' <summary>
    ''' DispId -4 is the standard COM enumerator ID, so COM clients can loop over the names with For
    ''' Each.
    ''' </summary>
    <System.Runtime.InteropServices.DispIdAttribute(-4)> _
    Function GetEnumerator() As System.Collections.IEnumerator
        Return ThirdPartyDNCollection.GetEnumerator
    End Function
    Function Add(ByVal obj As String) As String
        Return ThirdPartyDNCollection.Add(obj)
    End Function

    <XmlIgnore()> Default ReadOnly Property Item(ByVal index As Integer) As String
        Get
            Return ThirdPartyDNCollection.Item(index)
        End Get
    End Property

    <XmlIgnore()> ReadOnly Property Count() As Integer
        Get
            Return ThirdPartyDNCollection.Count
        End Get
    End Property

    Sub Clear()
        ThirdPartyDNCollection.Clear()
    End Sub

    ''' <summary>
    ''' Removal goes by value: the string at index is looked up first, then that string is removed
    ''' and returned. An Integer argument selects this overload over Remove(Object).
    ''' </summary>
    Function Remove(ByVal index As Integer) As String
        Dim obj As String = ThirdPartyDNCollection.Item(index)
        Remove = obj
        ThirdPartyDNCollection.Remove(obj)
    End Function

    ''' <summary>
    ''' The argument is converted with CStr before it is removed from the collection.
    ''' </summary>
    Sub Remove(ByVal obj As Object)
        Me.ThirdPartyDNCollection.Remove(CStr(obj))
    End Sub

    <XmlIgnore()> Public Property ThirdPartyDNCollection() As ThirdPartyDNCollection
        Get
            If __ThirdPartyDNCollection Is Nothing Then
                __ThirdPartyDNCollection = New ThirdPartyDNCollection
            End If
            Return __ThirdPartyDNCollection
        End Get
        Set(ByVal value_ As ThirdPartyDNCollection)
            __ThirdPartyDNCollection = value_
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class
End Namespace
