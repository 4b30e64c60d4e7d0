' Gives ArrayList String-typed Add, Insert, Remove and an indexer, so String items are stored and
' read back without casts at the call site.
Imports System.Xml.Serialization

Namespace camt_054_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AdrLineCollection
        Inherits System.Collections.ArrayList
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        ''' <summary>
        ''' Returns the same string it was given; there is no parameterless Add here, unlike the
        ''' collections of object types.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function
        
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub
        
        ''' <summary>
        ''' Removes only the first item equal by string value; if none matches, the list is left
        ''' unchanged.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub
        
        Public Overloads Default Property Item(ByVal index As Integer) As String
            Get
                Return CType(MyBase.Item(index),String)
            End Get
            Set(ByVal value As String)
                MyBase.Item(index) = value
            End Set
        End Property
        
    End Class
    
End Namespace
