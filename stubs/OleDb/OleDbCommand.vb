' Stand-in for the Access provider (Microsoft.ACE.OLEDB.12.0), which Linux lacks: OleDbCommand and its
' parameters run the Access SQL, rewritten by AccessSql, on SQLite through Mono.Data.Sqlite.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        Private mConnexion As OleDbConnection
        Private mTransaction As OleDbTransaction
        Private ReadOnly mParametres As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            mConnexion = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Public Shadows Property Connection As OleDbConnection
            Get
                Return mConnexion
            End Get
            Set(ByVal value As OleDbConnection)
                mConnexion = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mConnexion
            End Get
            Set(ByVal value As DbConnection)
                mConnexion = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return mTransaction
            End Get
            Set(ByVal value As OleDbTransaction)
                mTransaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return mTransaction
            End Get
            Set(ByVal value As DbTransaction)
                mTransaction = CType(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParametres
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mParametres
            End Get
        End Property

        ''' <summary>
        ''' The SQLite command for this statement: the SQL rewritten and the parameters bound in the
        ''' order they were added, whatever their names.
        ''' </summary>
        Private Function Preparer() As SqliteCommand
            If mConnexion Is Nothing OrElse mConnexion.State <> ConnectionState.Open Then
                ' The message names ExecuteReader even when ExecuteNonQuery or ExecuteScalar was
                ' called, where OleDb names the method that was called.
                Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
            End If
            ' CommandType is never read, so StoredProcedure and TableDirect run CommandText as
            ' plain SQL, unlike OleDb, which handles those types itself.
            Dim commande As New SqliteCommand(AccessSql.Traduire(CommandText, mParametres.Count > 0), mConnexion.Interne)
            commande.CommandTimeout = CommandTimeout
            If mTransaction IsNot Nothing Then commande.Transaction = mTransaction.Interne
            For Each parametre As OleDbParameter In mParametres
                ' Only Value is bound. DbType, Size and Direction are ignored, so an output
                ' parameter never receives a value. A Value of Nothing becomes DBNull here, where
                ' OleDb reports that the parameter has no default value.
                commande.Parameters.Add(New SqliteParameter With {.Value = If(parametre.Value, DBNull.Value)})
            Next
            Return commande
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Return Preparer().ExecuteNonQuery()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Try
                Return Preparer().ExecuteScalar()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Try
                Dim commande As SqliteCommand = Preparer()
                Return New OleDbDataReader(commande.ExecuteReader(behavior), commande)
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        ''' <summary>
        ''' Does nothing, where OleDb asks the provider to stop the running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing, where OleDb prepares the statement and needs an open connection.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        ''' <summary>
        ''' Stays Object whatever Value holds, where OleDb infers the type from Value.
        ''' </summary>
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    ''' <summary>
    ''' Parameters in the order they bind: OleDb matches them to the marks by position only.
    ''' </summary>
    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly mListe As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            ' Accepts Nothing, and a parameter already in another collection, without a check,
            ' where OleDb throws.
            mListe.Add(value)
            Return value
        End Function

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            mListe.Add(CType(value, OleDbParameter))
            Return mListe.Count - 1
        End Function

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return mListe.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return mListe
            End Get
        End Property

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each valeur As Object In values
                Add(valeur)
            Next
        End Sub

        Public Overrides Sub Clear()
            mListe.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return mListe.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(mListe, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mListe.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return mListe.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return mListe.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            mListe.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            mListe.Remove(TryCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            mListe.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            mListe.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return mListe(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            ' An unknown name gives -1 and so List's ArgumentOutOfRangeException, where OleDb
            ' throws IndexOutOfRangeException naming the parameter.
            Return mListe(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            mListe(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            mListe(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

End Namespace
