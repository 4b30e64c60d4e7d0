' Narrows ArrayList to TaxRecordDetails1 with overloaded Add, Insert, Remove and a typed default
' indexer; the base untyped members remain accessible.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxRecordDetails1Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        ''' <summary>
        ''' Appends obj at the end and returns the same reference, so the caller can keep working
        ''' with it after adding.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As TaxRecordDetails1) As TaxRecordDetails1
            MyBase.Add(obj)
            Return obj
        End Function
        
        Public Overloads Function Add() As TaxRecordDetails1
            Return Add(New TaxRecordDetails1())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As TaxRecordDetails1)
            MyBase.Insert(index, obj)
        End Sub
        
        ''' <summary>
        ''' Removes only the first item equal to obj by Equals; other equal items stay, and an
        ''' absent item leaves the list unchanged.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As TaxRecordDetails1)
            MyBase.Remove(obj)
        End Sub
        
        Public Overloads Default Property Item(ByVal index As Integer) As TaxRecordDetails1
            Get
                Return CType(MyBase.Item(index),TaxRecordDetails1)
            End Get
            Set(ByVal value As TaxRecordDetails1)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
