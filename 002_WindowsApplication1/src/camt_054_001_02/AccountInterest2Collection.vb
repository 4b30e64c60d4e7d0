Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    ''' <summary>
    ''' ArrayList of AccountInterest2 items, written in list order.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AccountInterest2Collection
        Inherits System.Collections.ArrayList
        
        ''' <summary>
        ''' Starts empty, and the base list grows its capacity as items are appended.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As AccountInterest2) As AccountInterest2
            MyBase.Add(obj)
            ' Returning the argument lets a caller append an item and keep using the same
            ' reference in one expression.
            Return obj
        End Function
        
        ''' <summary>
        ''' Adds a default AccountInterest2 and returns that same instance for the caller to
        ''' populate.
        ''' </summary>
        Public Overloads Function Add() As AccountInterest2
            Return Add(New AccountInterest2())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AccountInterest2)
            ' The index may be 0 to Count, where Count appends. Later items shift up by one, and
            ' any other index raises ArgumentOutOfRangeException.
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As AccountInterest2)
            ' Only the first item equal to obj is removed, and later items shift down. An absent
            ' item leaves the list unchanged.
            MyBase.Remove(obj)
        End Sub
        
        Public Overloads Default Property Item(ByVal index As Integer) As AccountInterest2
            Get
                ' The untyped base Add and Insert can still be called, so an element of another
                ' type added through them makes this cast throw InvalidCastException.
                Return CType(MyBase.Item(index),AccountInterest2)
            End Get
            Set(ByVal value As AccountInterest2)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
