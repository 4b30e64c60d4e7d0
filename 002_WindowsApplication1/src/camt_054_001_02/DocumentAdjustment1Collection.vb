Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    ''' <summary>
    ''' ArrayList of DocumentAdjustment1 items, written in list order.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class DocumentAdjustment1Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As DocumentAdjustment1) As DocumentAdjustment1
            ' ArrayList.Add places the item at index Count, so items keep the order in which they
            ' were added.
            MyBase.Add(obj)
            Return obj
        End Function
        
        ''' <summary>
        ''' Appends a fresh DocumentAdjustment1 and returns it. The list holds that same instance.
        ''' </summary>
        Public Overloads Function Add() As DocumentAdjustment1
            Return Add(New DocumentAdjustment1())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As DocumentAdjustment1)
            ' Inserting at 2 into a list of 3 moves the old item 2 to index 3, and Count becomes
            ' 4.
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As DocumentAdjustment1)
            ' Matching uses Equals, so an equal but distinct DocumentAdjustment1 can be removed in
            ' place of obj. Nothing happens when no item matches.
            MyBase.Remove(obj)
        End Sub
        
        Public Overloads Default Property Item(ByVal index As Integer) As DocumentAdjustment1
            Get
                ' Indexes run from 0 to Count - 1, and anything else raises
                ' ArgumentOutOfRangeException before the cast runs.
                Return CType(MyBase.Item(index),DocumentAdjustment1)
            End Get
            Set(ByVal value As DocumentAdjustment1)
                ' Replaces the entry in place without changing Count, so the index must already
                ' exist.
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
