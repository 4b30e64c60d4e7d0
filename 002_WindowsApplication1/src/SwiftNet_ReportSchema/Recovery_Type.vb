Namespace SwiftNet_ReportSchema

''' <summary>
''' Typed list of the file transfers of a recovery report (FileTransferDetails entries).
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class Recovery_FileTransferDetails_typeCollection
    Inherits System.Collections.ArrayList
    
    ''' <summary>
    ''' Returns the same instance it stored, so the caller can keep filling it. Overloads leaves the
    ''' inherited untyped ArrayList members callable.
    ''' </summary>
    Public Overloads Function Add(ByVal obj As Recovery_FileTransferDetails_type) As Recovery_FileTransferDetails_type
        MyBase.Add(obj)
        Return obj
    End Function
    
    ''' <summary>
    ''' Creates an empty entry, appends it through the typed Add and returns it for the caller to
    ''' fill.
    ''' </summary>
    Public Overloads Function Add() As Recovery_FileTransferDetails_type
        Return Me.Add(New Recovery_FileTransferDetails_type)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Recovery_FileTransferDetails_type)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As Recovery_FileTransferDetails_type)
        MyBase.Remove(obj)
    End Sub
    
    ''' <summary>
    ''' Shadows replaces the untyped indexer, so reads return elements already cast.
    ''' </summary>
    Default Public Shadows Property Item(ByVal index As Integer) As Recovery_FileTransferDetails_type
        Get
            ' CType throws InvalidCastException for an element of another type added through the
            ' inherited untyped members.
            Return CType(MyBase.Item(index), Recovery_FileTransferDetails_type)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class


''' <summary>
''' Recovery report (answer to a FileRecover request): the list of the recovered file transfers.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class Recovery_Type
    
    ''' <summary>
    ''' Backing field that XmlSerializer writes. IsNullable false means a Nothing value writes no
    ''' element at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Recovery_FileTransferList_type), ElementName:="FileTransferList", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:swift:sag:xsd:fta.report.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public __FileTransferList As Recovery_FileTransferList_type
    
    ''' <summary>
    ''' XmlIgnore keeps this property out of serialization, so the element is written only once,
    ''' through the field.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property FileTransferList() As Recovery_FileTransferList_type
        Get
            ' Reading the property never returns Nothing. The first read creates an empty list,
            ' and that list then appears in serialized output.
            If (Me.__FileTransferList Is Nothing) Then
                Me.__FileTransferList = New Recovery_FileTransferList_type
            End If
            Return Me.__FileTransferList
        End Get
        Set
            ' Assigning Nothing is allowed; the next read creates a new empty list.
            Me.__FileTransferList = value
        End Set
    End Property
End Class

End Namespace
