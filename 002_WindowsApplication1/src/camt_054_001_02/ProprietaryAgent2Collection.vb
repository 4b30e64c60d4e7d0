' Typed list of ProprietaryAgent2 built on ArrayList, adding overloads of Add, Insert, Remove and
' the indexer so items come back as ProprietaryAgent2 without casts.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryAgent2Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As ProprietaryAgent2) As ProprietaryAgent2
            MyBase.Add(obj)
            Return obj
        End Function
        
        ''' <summary>
        ''' Each call appends a distinct new ProprietaryAgent2, so two calls give Count 2 even if
        ''' neither item is filled in.
        ''' </summary>
        Public Overloads Function Add() As ProprietaryAgent2
            Return Add(New ProprietaryAgent2())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ProprietaryAgent2)
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As ProprietaryAgent2)
            MyBase.Remove(obj)
        End Sub
        
        ''' <summary>
        ''' Setting an index replaces the item there and needs 0 &lt;= index &lt; Count, so it
        ''' cannot grow the list.
        ''' </summary>
        Public Overloads Default Property Item(ByVal index As Integer) As ProprietaryAgent2
            Get
                Return CType(MyBase.Item(index),ProprietaryAgent2)
            End Get
            Set(ByVal value As ProprietaryAgent2)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
