' Narrows ArrayList to TransactionInterest2 with overloaded Add, Insert, Remove and a typed
' default indexer; the base untyped members remain accessible.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TransactionInterest2Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As TransactionInterest2) As TransactionInterest2
            MyBase.Add(obj)
            Return obj
        End Function
        
        ''' <summary>
        ''' Each call appends a separate new TransactionInterest2 and returns it, so Count grows by
        ''' one per call.
        ''' </summary>
        Public Overloads Function Add() As TransactionInterest2
            Return Add(New TransactionInterest2())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As TransactionInterest2)
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As TransactionInterest2)
            MyBase.Remove(obj)
        End Sub
        
        ''' <summary>
        ''' The getter casts the stored object to TransactionInterest2, so an item of another type
        ''' added through the base members throws InvalidCastException, and an index outside 0 to
        ''' Count - 1 throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Overloads Default Property Item(ByVal index As Integer) As TransactionInterest2
            Get
                Return CType(MyBase.Item(index),TransactionInterest2)
            End Get
            Set(ByVal value As TransactionInterest2)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
