' Wraps ArrayList with Add, Insert, Remove and an indexer typed to AccountNotification2, so
' callers store and read items without casting.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AccountNotification2Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As AccountNotification2) As AccountNotification2
            MyBase.Add(obj)
            Return obj
        End Function
        
        ''' <summary>
        ''' Creates a blank AccountNotification2, appends it and returns it so the caller can fill
        ''' it in place.
        ''' </summary>
        Public Overloads Function Add() As AccountNotification2
            Return Add(New AccountNotification2())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AccountNotification2)
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As AccountNotification2)
            MyBase.Remove(obj)
        End Sub
        
        ''' <summary>
        ''' The cast throws InvalidCastException if the base untyped Add or Insert stored another
        ''' type at this index, and an index outside 0 to Count - 1 throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Overloads Default Property Item(ByVal index As Integer) As AccountNotification2
            Get
                Return CType(MyBase.Item(index),AccountNotification2)
            End Get
            Set(ByVal value As AccountNotification2)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
