' Narrows ArrayList to EntryDetails1 through overloaded Add, Insert, Remove and a typed default
' indexer, while the base untyped members stay callable.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class EntryDetails1Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As EntryDetails1) As EntryDetails1
            MyBase.Add(obj)
            Return obj
        End Function
        
        Public Overloads Function Add() As EntryDetails1
            Return Add(New EntryDetails1())
        End Function
        
        ''' <summary>
        ''' The index must lie between 0 and Count inclusive, where Count appends at the end;
        ''' anything else throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As EntryDetails1)
            MyBase.Insert(index, obj)
        End Sub
        
        ''' <summary>
        ''' Checks each item with Equals and removes only the first match; removing an item that is
        ''' not in the list does nothing.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As EntryDetails1)
            MyBase.Remove(obj)
        End Sub
        
        Public Overloads Default Property Item(ByVal index As Integer) As EntryDetails1
            Get
                Return CType(MyBase.Item(index),EntryDetails1)
            End Get
            Set(ByVal value As EntryDetails1)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
