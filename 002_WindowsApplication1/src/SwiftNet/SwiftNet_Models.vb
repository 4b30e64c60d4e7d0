Namespace SwiftNet
#Region "   *** Specific collections for the Swift.Net dn  ***"
    ''' <summary>
    ''' String-typed wrapper over ArrayList: the members below hide the base ones, so code typed as
    ''' ThirdPartyDNCollection works with String. The attribute keeps the class out of default
    ''' IntelliSense listings.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ThirdPartyDNCollection

        Inherits ArrayList
        ''' <summary>
        ''' The getter converts the stored Object to String, so an element added through a plain
        ''' ArrayList reference that is not a string fails that conversion.
        ''' </summary>
        Default Public Property Item(ByVal index As Integer) As String

            Get
                Return MyBase.Item(index)
            End Get
            Set(ByVal value As String)
                MyBase.Item(index) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the added string itself rather than the index that ArrayList.Add returns.
        ''' </summary>
        Public Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function
        ''' <summary>
        ''' Like the base Insert, an index below zero or above Count throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub
    End Class
    ''' <summary>
    ''' Has the same shape and behaviour as ThirdPartyDNCollection, but holds recipient DN strings
    ''' under its own type.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
   Public Class RecipientDNCollection


        Inherits ArrayList
        Default Public Property Item(ByVal index As Integer) As String

            Get
                Return MyBase.Item(index)
            End Get
            Set(ByVal value As String)
                MyBase.Item(index) = value
            End Set
        End Property

        Public Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function
        Public Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub
    End Class
#End Region

End Namespace
