' Stand-in for the Access provider (Microsoft.ACE.OLEDB.12.0), which Linux lacks: OleDbConnection,
' OleDbTransaction and OleDbException hand on to SQLite through Mono.Data.Sqlite; an .accdb base is a
' SQLite file.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Opens the Data Source of an ACE connection string as a SQLite file. The password and the
    ''' other provider keys are not used.
    ''' </summary>
    Public Class OleDbConnection
        Inherits DbConnection

        Private mstrConnectionString As String = ""
        Friend Interne As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            mstrConnectionString = connectionString
        End Sub

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(AccessLike))
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return mstrConnectionString
            End Get
            Set(ByVal value As String)
                mstrConnectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim cles As New DbConnectionStringBuilder With {.ConnectionString = mstrConnectionString}
                Dim chemin As Object = Nothing
                If Not cles.TryGetValue("Data Source", chemin) Then Return ""
                Return CStr(chemin).Replace("\"c, IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Gives an empty string while the connection is closed, where OleDb throws
                ' InvalidOperationException.
                Return If(Interne Is Nothing, "", Interne.ServerVersion)
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Interne Is Nothing, ConnectionState.Closed, Interne.State)
            End Get
        End Property

        ''' <summary>
        ''' Like ACE, fails when the base file is missing rather than creating an empty one.
        ''' </summary>
        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim chemin As String = DataSource
            If Not IO.File.Exists(chemin) Then Throw New OleDbException("Could not find file '" & chemin & "'.", Nothing)
            Interne = New SqliteConnection("Data Source=" & chemin & ";FailIfMissing=True;Default Timeout=30")
            Try
                Interne.Open()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Overrides Sub Close()
            If Interne IsNot Nothing Then Interne.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            ' Before Open, Interne is Nothing and this fails with NullReferenceException, where
            ' OleDb throws InvalidOperationException.
            Return New OleDbTransaction(Me, Interne.BeginTransaction())
        End Function

        ''' <summary>
        ''' The isolation level asked for is dropped and the parameterless BeginTransaction is used,
        ''' unlike OleDb, which passes the level on.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction()
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Interne IsNot Nothing Then Interne.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbTransaction
        Inherits DbTransaction

        Private ReadOnly mConnexion As OleDbConnection
        Friend ReadOnly Interne As SqliteTransaction

        Friend Sub New(ByVal connexion As OleDbConnection, ByVal transaction As SqliteTransaction)
            mConnexion = connexion
            Interne = transaction
        End Sub

        ''' <summary>
        ''' Nothing once the transaction is committed or rolled back, as with OleDb.
        ''' </summary>
        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return If(Interne.Connection Is Nothing, Nothing, mConnexion)
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Interne.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Interne.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Interne.Rollback()
        End Sub
    End Class

    ''' <summary>
    ''' The error the OleDb classes throw; it carries SQLite's message.
    ''' </summary>
    Public Class OleDbException
        Inherits DbException

        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
