' Stand-in for the Access provider (Microsoft.ACE.OLEDB.12.0), which Linux lacks: OleDbDataReader reads a
' SQLite result (Mono.Data.Sqlite) under the column names Access gives, and OleDbDataAdapter fills
' tables from it.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Where a result holds two columns of one name (SELECT * FROM SERVEUR, SERV_EBICS), Access
    ''' names each TABLE.COLUMN, such as SERVEUR.ID_SERVEUR; a column named with AS keeps its name.
    ''' </summary>
    Public Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly mInterne As SqliteDataReader
        Private mNoms() As String

        Friend Sub New(ByVal interne As SqliteDataReader, ByVal commande As SqliteCommand)
            mInterne = interne
            mNoms = NomsAccess(commande)
        End Sub

        Private Function NomsAccess(ByVal commande As SqliteCommand) As String()
            Dim noms(mInterne.FieldCount - 1) As String
            For i As Integer = 0 To noms.Length - 1
                noms(i) = mInterne.GetName(i)
            Next
            Dim doubles = noms.GroupBy(Function(n) n.ToUpperInvariant()).Where(Function(g) g.Count() > 1).Select(Function(g) g.Key).ToList()
            If doubles.Count = 0 Then Return noms

            ' Which columns carry an AS name: each item of the SELECT list gives one column, a
            ' T.* gives the columns of T and a bare * the rest.
            Dim nomme(noms.Length - 1) As Boolean
            Dim elements As List(Of String) = AccessSql.ElementsSelect(commande.CommandText)
            Dim tailles As New List(Of Integer)
            For Each element As String In elements
                Dim etoile As Match = Regex.Match(element, "^(\w+)\.\*$")
                If element = "*" Then
                    tailles.Add(-1)
                ElseIf etoile.Success Then
                    Using compte As New SqliteCommand("SELECT COUNT(*) FROM pragma_table_info(?)", commande.Connection)
                        compte.Parameters.Add(New SqliteParameter With {.Value = etoile.Groups(1).Value})
                        tailles.Add(CInt(compte.ExecuteScalar()))
                    End Using
                Else
                    tailles.Add(1)
                End If
            Next
            Dim position As Integer = 0
            For k As Integer = 0 To elements.Count - 1
                Dim taille As Integer = If(tailles(k) >= 0, tailles(k), noms.Length - tailles.Where(Function(t) t > 0).Sum())
                If taille = 1 AndAlso Regex.IsMatch(elements(k), "\sAS\s+\w+$", RegexOptions.IgnoreCase) AndAlso position < noms.Length Then nomme(position) = True
                position += taille
            Next

            Dim schema As DataTable = mInterne.GetSchemaTable()
            For i As Integer = 0 To noms.Length - 1
                Dim table As String = Convert.ToString(schema.Rows(i)("BaseTableName"))
                If doubles.Contains(noms(i).ToUpperInvariant()) AndAlso Not nomme(i) AndAlso table <> "" Then
                    noms(i) = table & "." & noms(i)
                End If
            Next
            Return noms
        End Function

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return mNoms(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            For i As Integer = 0 To mNoms.Length - 1
                If String.Equals(mNoms(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Dim schema As DataTable = mInterne.GetSchemaTable()
            For i As Integer = 0 To mNoms.Length - 1
                ' Only ColumnName is changed. Every other field of the schema row stays as SQLite
                ' reports it.
                schema.Rows(i)("ColumnName") = mNoms(i)
            Next
            Return schema
        End Function

        Public Overrides Function NextResult() As Boolean
            Dim suivant As Boolean = mInterne.NextResult()
            ' Later results keep SQLite's plain names, because NomsAccess and its TABLE.COLUMN
            ' renaming run only for the first result.
            ReDim mNoms(mInterne.FieldCount - 1)
            For i As Integer = 0 To mNoms.Length - 1
                mNoms(i) = mInterne.GetName(i)
            Next
            Return suivant
        End Function

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return mInterne.GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mInterne.GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mInterne.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mInterne.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mInterne.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mInterne.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mInterne.RecordsAffected
            End Get
        End Property

        Public Overrides Sub Close()
            mInterne.Close()
        End Sub

        Public Overrides Function Read() As Boolean
            Return mInterne.Read()
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return mInterne.GetBoolean(ordinal)
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return mInterne.GetByte(ordinal)
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return mInterne.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return mInterne.GetChar(ordinal)
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return mInterne.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return mInterne.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return mInterne.GetDateTime(ordinal)
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return mInterne.GetDecimal(ordinal)
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return mInterne.GetDouble(ordinal)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return mInterne.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return mInterne.GetFloat(ordinal)
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return mInterne.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return mInterne.GetInt16(ordinal)
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return mInterne.GetInt32(ordinal)
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return mInterne.GetInt64(ordinal)
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return mInterne.GetString(ordinal)
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            ' Values and field types come as Mono.Data.Sqlite gives them from the SQLite column,
            ' not from an Access column type.
            Return mInterne.GetValue(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Return mInterne.GetValues(values)
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return mInterne.IsDBNull(ordinal)
        End Function
    End Class

    ''' <summary>
    ''' Fills DataSets and DataTables through OleDbCommand, so the rows carry Access's column names.
    ''' </summary>
    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>
        ''' Only SelectCommand is shadowed. InsertCommand, UpdateCommand and DeleteCommand stay
        ''' typed DbCommand, unlike OleDb's adapter, where they are OleDbCommand.
        ''' </summary>
        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

End Namespace
