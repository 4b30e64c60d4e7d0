' Narrows ArrayList to StructuredRemittanceInformation7 with overloaded Add, Insert, Remove and a
' typed default indexer, so callers read items without casting; the base untyped members remain
' accessible.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class StructuredRemittanceInformation7Collection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        Public Overloads Function Add(ByVal obj As StructuredRemittanceInformation7) As StructuredRemittanceInformation7
            MyBase.Add(obj)
            Return obj
        End Function
        
        ''' <summary>
        ''' Creates a new StructuredRemittanceInformation7, appends it at the end and returns it for
        ''' the caller to fill in.
        ''' </summary>
        Public Overloads Function Add() As StructuredRemittanceInformation7
            Return Add(New StructuredRemittanceInformation7())
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As StructuredRemittanceInformation7)
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(ByVal obj As StructuredRemittanceInformation7)
            MyBase.Remove(obj)
        End Sub
        
        ''' <summary>
        ''' Valid indexes run from 0 to Count - 1; reading or writing outside that range throws
        ''' ArgumentOutOfRangeException, and the setter replaces rather than inserts.
        ''' </summary>
        Public Overloads Default Property Item(ByVal index As Integer) As StructuredRemittanceInformation7
            Get
                Return CType(MyBase.Item(index),StructuredRemittanceInformation7)
            End Get
            Set(ByVal value As StructuredRemittanceInformation7)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
