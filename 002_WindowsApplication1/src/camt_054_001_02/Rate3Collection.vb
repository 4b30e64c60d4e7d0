' Narrows ArrayList to Rate3 with overloaded Add, Insert, Remove and a typed default indexer; the
' base untyped members remain accessible.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class Rate3Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As Rate3) As Rate3
            MyBase.Add(obj)
            Return obj
        End Function
        
        ''' <summary>
        ''' Appends a new, empty Rate3 and returns it, so the caller sets its members on the stored
        ''' instance.
        ''' </summary>
        Public Overloads Function Add() As Rate3
            Return Add(New Rate3())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Rate3)
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As Rate3)
            MyBase.Remove(obj)
        End Sub
        
        ''' <summary>
        ''' The getter casts the stored object to Rate3, so an item of another type put in through
        ''' the base members throws InvalidCastException here.
        ''' </summary>
        Public Overloads Default Property Item(ByVal index As Integer) As Rate3
            Get
                Return CType(MyBase.Item(index),Rate3)
            End Get
            Set(ByVal value As Rate3)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
