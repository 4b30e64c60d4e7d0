' Narrows ArrayList to ReportEntry2 with overloaded Add, Insert, Remove and a typed default
' indexer; the base untyped members remain accessible.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReportEntry2Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As ReportEntry2) As ReportEntry2
            MyBase.Add(obj)
            Return obj
        End Function
        
        ''' <summary>
        ''' Appends a new, empty ReportEntry2 and returns that same instance, so changes made
        ''' through the result show up in the list.
        ''' </summary>
        Public Overloads Function Add() As ReportEntry2
            Return Add(New ReportEntry2())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ReportEntry2)
            MyBase.Insert(index, obj)
        End Sub
        
        ''' <summary>
        ''' Removes the first item for which Equals is True; if the item is absent the list is
        ''' unchanged and no exception is raised.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As ReportEntry2)
            MyBase.Remove(obj)
        End Sub
        
        Public Overloads Default Property Item(ByVal index As Integer) As ReportEntry2
            Get
                Return CType(MyBase.Item(index),ReportEntry2)
            End Get
            Set(ByVal value As ReportEntry2)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
