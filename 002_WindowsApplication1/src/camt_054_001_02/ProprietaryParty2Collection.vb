' Typed list of ProprietaryParty2 built on ArrayList, adding overloads of Add, Insert, Remove and
' the indexer so items come back as ProprietaryParty2 without casts.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryParty2Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        ''' <summary>
        ''' Returns obj itself, so members can be set on the added instance straight from the call;
        ''' Nothing is accepted and stored like any other item.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As ProprietaryParty2) As ProprietaryParty2
            MyBase.Add(obj)
            Return obj
        End Function
        
        Public Overloads Function Add() As ProprietaryParty2
            Return Add(New ProprietaryParty2())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ProprietaryParty2)
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As ProprietaryParty2)
            MyBase.Remove(obj)
        End Sub
        
        ''' <summary>
        ''' Reading a slot that holds Nothing returns Nothing, since CType passes a null reference
        ''' through.
        ''' </summary>
        Public Overloads Default Property Item(ByVal index As Integer) As ProprietaryParty2
            Get
                Return CType(MyBase.Item(index),ProprietaryParty2)
            End Get
            Set(ByVal value As ProprietaryParty2)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
