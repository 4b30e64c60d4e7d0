Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    ''' <summary>
    ''' ArrayList of GenericPersonIdentification1 items. Nothing and duplicates are accepted.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class GenericPersonIdentification1Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As GenericPersonIdentification1) As GenericPersonIdentification1
            ' Duplicate references are stored as separate entries, and each one adds 1 to Count.
            MyBase.Add(obj)
            Return obj
        End Function
        
        ''' <summary>
        ''' Appends a fresh GenericPersonIdentification1 and hands it back, so callers fill in the
        ''' instance already in the list.
        ''' </summary>
        Public Overloads Function Add() As GenericPersonIdentification1
            Return Add(New GenericPersonIdentification1())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As GenericPersonIdentification1)
            ' For a list of 2, index 0 puts obj first, index 2 appends it, and index 3 raises
            ' ArgumentOutOfRangeException.
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As GenericPersonIdentification1)
            ' When duplicates exist, only the first occurrence goes. Remove(Nothing) removes the
            ' first Nothing entry, if there is one.
            MyBase.Remove(obj)
        End Sub
        
        Public Overloads Default Property Item(ByVal index As Integer) As GenericPersonIdentification1
            Get
                ' An entry stored as Nothing comes back as Nothing. An element of another type put
                ' in through the untyped base members throws InvalidCastException here.
                Return CType(MyBase.Item(index),GenericPersonIdentification1)
            End Get
            Set(ByVal value As GenericPersonIdentification1)
                ' The setter takes the same index range as the getter and leaves the rest of the
                ' list in place.
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
