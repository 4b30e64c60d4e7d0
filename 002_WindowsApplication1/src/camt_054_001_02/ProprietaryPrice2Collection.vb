' Typed list of ProprietaryPrice2 built on ArrayList, adding overloads of Add, Insert, Remove and
' the indexer so items come back as ProprietaryPrice2 without casts.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryPrice2Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As ProprietaryPrice2) As ProprietaryPrice2
            MyBase.Add(obj)
            Return obj
        End Function
        
        ''' <summary>
        ''' Convenience overload that creates a new ProprietaryPrice2, appends it through the typed
        ''' Add and returns it.
        ''' </summary>
        Public Overloads Function Add() As ProprietaryPrice2
            Return Add(New ProprietaryPrice2())
        End Function
        
        ''' <summary>
        ''' Inserting at index 1 into a list of three items moves the items at 1 and 2 to 2 and 3,
        ''' giving Count 4.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ProprietaryPrice2)
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As ProprietaryPrice2)
            MyBase.Remove(obj)
        End Sub
        
        Public Overloads Default Property Item(ByVal index As Integer) As ProprietaryPrice2
            Get
                Return CType(MyBase.Item(index),ProprietaryPrice2)
            End Get
            Set(ByVal value As ProprietaryPrice2)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
