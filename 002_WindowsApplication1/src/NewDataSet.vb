' Wraps one collection of CONFIG_SE entries as the XML root element NewDataSet, and every
' list-style member passes its work to the CONFIG_SECollection property. XmlSerializer reads and
' writes the public field objCONFIG_SECollection, with one CONFIG_SE element per item and no
' wrapper element. The delegating property is ignored by the serializer, so the data is not mapped
' twice. Because the property creates the collection on first access, none of the members needs a
' null check.
Option Explicit On 

<System.Serializable(),System.Xml.Serialization.XmlRoot(ElementName:="NewDataSet", IsNullable:=False)> _
 Public Class NewDataSet

    <System.Xml.Serialization.XmlElement(GetType(CONFIG_SE), ElementName:="CONFIG_SE", IsNullable:=False)> _
     <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objCONFIG_SECollection As CONFIG_SECollection

    ''' <summary>
    ''' DispId -4 marks this as the COM enumerator member, so COM clients can walk the items with
    ''' For Each.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(-4)> _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return Me.CONFIG_SECollection.GetEnumerator
    End Function

    Public Function Add(ByVal obj As CONFIG_SE) As CONFIG_SE
        Return Me.CONFIG_SECollection.Add(obj)
    End Function

    <System.Xml.Serialization.XmlIgnore()>
    Default Public ReadOnly Property Item(ByVal index As Integer) As CONFIG_SE
        Get
            Return Me.CONFIG_SECollection.Item(index)
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.CONFIG_SECollection.Count
        End Get
    End Property

    Public Sub Clear()
        Me.CONFIG_SECollection.Clear()
    End Sub

    ''' <summary>
    ''' Looks the item up by position first, then removes it by reference and hands the same object
    ''' back to the caller.
    ''' </summary>
    Public Function Remove(ByVal index As Integer) As CONFIG_SE
        Dim value As CONFIG_SE = Me.CONFIG_SECollection.Item(index)
        Remove = value
        Me.CONFIG_SECollection.Remove(value)
    End Function

    Public Sub Remove(ByVal obj As Object)
        Me.CONFIG_SECollection.Remove(CType(obj, CONFIG_SE))
    End Sub

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property CONFIG_SECollection() As CONFIG_SECollection
        Get
            If Me.objCONFIG_SECollection Is Nothing Then
                Me.objCONFIG_SECollection = New CONFIG_SECollection
            End If
            Return Me.objCONFIG_SECollection
        End Get
        Set(ByVal Value As CONFIG_SECollection)
            Me.objCONFIG_SECollection = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class
