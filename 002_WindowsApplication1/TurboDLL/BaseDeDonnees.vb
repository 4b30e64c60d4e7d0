Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO

Namespace Global.TurboDLL

    ''' <summary>
    ''' Accès aux bases de la suite. Un code de base (module ou base) désigne un fichier Access,
    ''' sauf quand son nom figure dans glstBddSql : la requête va alors sur SQL Server
    ''' (gstrConnectionString, catalogue du même nom).
    ''' </summary>
    Public Module BaseDeDonnees

        ''' <summary>
        ''' objConnTRANS starts without a connection string, which is why ConnexionAccess tests for
        ''' both Nothing and an empty string. The other connections start as Nothing and are created
        ''' on first use.
        ''' </summary>
        Public objConnTRANS As New OleDbConnection
        Public objConnSOC As OleDbConnection
        Public objConnLOG As OleDbConnection
        Public objConnCONNEXION As OleDbConnection
        Public objConnTRANS_SQL As SqlConnection
        ''' <summary>
        ''' Holds database names as given by SQLGetDbNameFromModule (e.g. "SE_SOCW"), not module
        ''' codes.
        ''' </summary>
        Public glstBddSql As New List(Of String)
        Public gstrConnectionString As String = ""
        Public gstrCheminDonnees As String = ""

        ''' <summary>
        ''' The BPEuro base is opened from the application's startup folder, not from
        ''' gstrCheminDonnees.
        ''' </summary>
        Private objConnBPEURO As OleDbConnection
        ''' <summary>
        ''' One SqlConnection per database name, shared by every caller. The SyncLock guards only
        ''' the dictionary; opening happens outside it.
        ''' </summary>
        Private ReadOnly dicConnexionsSql As New Dictionary(Of String, SqlConnection)

        ''' <summary>
        ''' Nom de la base d'un code : Société (module 7, base 1300, dont la suite TSS), Logs
        ''' (1200), Connexion (100), BPEuro (200) ; tout autre code est la base Transmission.
        ''' </summary>
        Public Function SQLGetDbNameFromModule(ByVal strModule As String) As String
            ' Nothing and surrounding spaces are tolerated: " 7 " gives SE_SOCW. Any unknown code,
            ' "" included, falls to SE_ETEW.
            Select Case If(strModule, "").Trim()
                Case "7", "1300"
                    Return "SE_SOCW"
                Case "1200"
                    Return "SE_LOGW"
                Case "100"
                    Return "SE_CONNEXION"
                Case "200"
                    Return "SE_BPEURO"
                Case Else
                    Return "SE_ETEW"
            End Select
        End Function

        Private Function NouvelleConnexionAccess(ByVal strDossier As String, ByVal strNom As String) As OleDbConnection
            ' Without a known data folder, the connection string would point at a bare file name.
            ' This fails early with a message naming the base instead.
            If String.IsNullOrEmpty(strDossier) Then Throw New InvalidOperationException("Le dossier des données n'est pas connu (base " & strNom & ")")
            ' The file opened is <folder>\<name>.accdb, e.g. SE_SOCW.accdb in the data folder.
            Return New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=" & General.getBddPass() &
                                       ";data source=" & Path.Combine(strDossier, strNom & ".accdb") & ";persist security info=false")
        End Function

        ''' <summary>Connexion Access ouverte de la base ; celles que le programme a ouvertes sont reprises.</summary>
        Private Function ConnexionAccess(ByVal strBase As String) As OleDbConnection
            Dim objConnexion As OleDbConnection
            ' Routing is by database name, so codes "7" and "1300" share one cached connection.
            Select Case SQLGetDbNameFromModule(strBase)
                Case "SE_SOCW"
                    If objConnSOC Is Nothing Then objConnSOC = NouvelleConnexionAccess(gstrCheminDonnees, "SE_SOCW")
                    objConnexion = objConnSOC
                Case "SE_LOGW"
                    If objConnLOG Is Nothing Then objConnLOG = NouvelleConnexionAccess(gstrCheminDonnees, "SE_LOGW")
                    objConnexion = objConnLOG
                Case "SE_CONNEXION"
                    If objConnCONNEXION Is Nothing Then objConnCONNEXION = NouvelleConnexionAccess(gstrCheminDonnees, "SE_connexion")
                    objConnexion = objConnCONNEXION
                Case "SE_BPEURO"
                    If objConnBPEURO Is Nothing Then objConnBPEURO = NouvelleConnexionAccess(Application.StartupPath, "SE_BPEuro")
                    objConnexion = objConnBPEURO
                Case Else
                    If objConnTRANS Is Nothing OrElse objConnTRANS.ConnectionString = "" Then objConnTRANS = NouvelleConnexionAccess(gstrCheminDonnees, "SE_ETEW")
                    objConnexion = objConnTRANS
            End Select
            ' A closed connection is reopened here. Nothing in this module closes these
            ' connections after a query.
            If objConnexion.State <> ConnectionState.Open Then objConnexion.Open()
            Return objConnexion
        End Function

        Private Function ConnexionSql(ByVal strBase As String, ByVal intTimeOut As Integer) As SqlConnection
            Dim strNom As String = SQLGetDbNameFromModule(strBase)
            Dim objConnexion As SqlConnection = Nothing
            SyncLock dicConnexionsSql
                ' The first request for a name fixes its ConnectTimeout. Later intTimeOut values
                ' only affect CommandTimeout in CommandeSql.
                If Not dicConnexionsSql.TryGetValue(strNom, objConnexion) Then
                    Dim objChaine As New SqlConnectionStringBuilder(gstrConnectionString)
                    ' Only the catalogue changes, so the single server connection string serves
                    ' every base listed in glstBddSql.
                    objChaine.InitialCatalog = strNom
                    If intTimeOut > 0 Then objChaine.ConnectTimeout = intTimeOut
                    objConnexion = New SqlConnection(objChaine.ToString())
                    dicConnexionsSql(strNom) = objConnexion
                    ' The SE_ETEW connection is also published through objConnTRANS_SQL.
                    If strNom = "SE_ETEW" Then objConnTRANS_SQL = objConnexion
                End If
            End SyncLock
            If objConnexion.State <> ConnectionState.Open Then objConnexion.Open()
            Return objConnexion
        End Function

        Private Function CommandeSql(ByVal strRequete As String, ByVal strBase As String, ByVal objTransaction As Object, ByVal intTimeOut As Integer, ByVal lstParametres As List(Of SqlParameter)) As SqlCommand
            Dim objCommande As New SqlCommand(strRequete, ConnexionSql(strBase, intTimeOut))
            ' The transaction is attached only when its type matches the provider. An
            ' OleDbTransaction passed for a SQL base is ignored, and the command runs outside it.
            If TypeOf objTransaction Is SqlTransaction Then objCommande.Transaction = DirectCast(objTransaction, SqlTransaction)
            ' The default of -1 keeps the provider's default command timeout.
            If intTimeOut > 0 Then objCommande.CommandTimeout = intTimeOut
            If lstParametres IsNot Nothing Then
                For Each objParametre As SqlParameter In lstParametres
                    ' Each parameter is copied because a SqlParameter can belong to only one
                    ' command's collection; callers can therefore reuse their lists. Only name and
                    ' value carry over, so type and size are inferred again.
                    objCommande.Parameters.Add(New SqlParameter(objParametre.ParameterName, objParametre.Value))
                Next
            End If
            Return objCommande
        End Function

        Private Function CommandeAccess(ByVal strRequete As String, ByVal strBase As String, ByVal objTransaction As Object, ByVal intTimeOut As Integer, ByVal lstParametres As List(Of SqlParameter)) As OleDbCommand
            Dim objCommande As New OleDbCommand(strRequete, ConnexionAccess(strBase))
            If TypeOf objTransaction Is OleDbTransaction Then objCommande.Transaction = DirectCast(objTransaction, OleDbTransaction)
            If intTimeOut > 0 Then objCommande.CommandTimeout = intTimeOut
            If lstParametres IsNot Nothing Then
                For Each objParametre As SqlParameter In lstParametres
                    ' The OleDb provider binds parameters by position, not by name, so the list
                    ' must follow the order of the placeholders in the query.
                    objCommande.Parameters.AddWithValue(objParametre.ParameterName, objParametre.Value)
                Next
            End If
            Return objCommande
        End Function

        ''' <summary>
        ''' Only ExecuterRequete can turn logging off; RecupererDonneesBase always logs. The message
        ''' box is never shown in automatic mode.
        ''' </summary>
        Private Sub SignalerErreur(ByVal ex As Exception, ByVal strRequete As String, ByVal strBase As String, ByVal blnAfficherMessage As Boolean, ByVal blnEcrireLog As Boolean)
            If blnEcrireLog Then
                GestionLogs.Ecrit_Log_Exception("Erreur lors de l'accès aux données : " & ex.Message & " - Requete = " & strRequete & " Base = " & strBase)
            End If
            If blnAfficherMessage AndAlso Not Global.WindowsApplication1.General.GMode_automatique Then
                MessageBox.Show(General.Traduire("Problème lors de l'execution de la requete suivante : ") & strRequete & vbCrLf & ex.Message,
                                General.Traduire("Problème lors de la connexion aux bases de données"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Sub

        ''' <summary>Lignes rendues par la requête, ou Nothing en cas d'erreur.</summary>
        Public Function RecupererDonneesBase(ByVal strRequete As String, ByVal strBase As String, Optional ByVal blnAfficherMessage As Boolean = True,
                                             Optional ByVal objTransaction As Object = Nothing, Optional ByVal intTimeOut As Integer = -1,
                                             Optional ByVal lstParametres As List(Of SqlParameter) = Nothing, Optional ByVal strNomTable As String = Nothing) As DataTable
            Try
                Dim objDonnees As New DataSet
                ' Unless strNomTable is given, results go into a table named "Suite Entreprise
                ' v2".
                Dim strTable As String = If(String.IsNullOrEmpty(strNomTable), "Suite Entreprise v2", strNomTable)
                If SQLHelper.IsBaseSQL(strBase) Then
                    ' Only the adapter is disposed. The connection stays open and cached for the
                    ' next query.
                    Using objAdaptateur As New SqlDataAdapter(CommandeSql(strRequete, strBase, objTransaction, intTimeOut, lstParametres))
                        objAdaptateur.Fill(objDonnees, strTable)
                    End Using
                Else
                    Dim objAdaptateur As New OleDbDataAdapter(CommandeAccess(strRequete, strBase, objTransaction, intTimeOut, lstParametres))
                    objAdaptateur.Fill(objDonnees, strTable)
                End If
                ' A query with no result set adds no table. An empty table of the same name is
                ' returned then, so Nothing always means an error.
                If objDonnees.Tables.Contains(strTable) Then Return objDonnees.Tables(strTable)
                Return New DataTable(strTable)
            Catch ex As Exception
                SignalerErreur(ex, strRequete, strBase, blnAfficherMessage, True)
                Return Nothing
            End Try
        End Function

        ''' <summary>Première ligne rendue par la requête, ou Nothing.</summary>
        Public Function RecupererDonneesDataRow(ByVal strRequete As String, ByVal strBase As String, Optional ByVal objTransaction As Object = Nothing,
                                                Optional ByVal blnAfficherMessage As Boolean = True, Optional ByVal intTimeOut As Integer = -1,
                                                Optional ByVal lstParametres As List(Of SqlParameter) = Nothing, Optional ByVal strNomTable As String = Nothing) As DataRow
            Dim objTable As DataTable = RecupererDonneesBase(strRequete, strBase, blnAfficherMessage, objTransaction, intTimeOut, lstParametres, strNomTable)
            ' An error and an empty result both give Nothing. InsertionInformationEnvoiFlux relies
            ' on this and inserts in either case.
            If objTable Is Nothing OrElse objTable.Rows.Count = 0 Then Return Nothing
            Return objTable.Rows(0)
        End Function

        ''' <summary>Nombre de lignes touchées, ou -1 en cas d'erreur.</summary>
        Public Function ExecuterRequete(ByVal strRequete As String, ByVal strBase As String, Optional ByVal blnAfficherMessage As Boolean = True,
                                        Optional ByVal objTransaction As Object = Nothing, Optional ByVal blnEcrireLog As Boolean = True,
                                        Optional ByVal intTimeOut As Integer = -1, Optional ByVal lstParametres As List(Of SqlParameter) = Nothing) As Integer
            Try
                If SQLHelper.IsBaseSQL(strBase) Then
                    ' Disposing the command leaves its cached connection open.
                    Using objCommande As SqlCommand = CommandeSql(strRequete, strBase, objTransaction, intTimeOut, lstParametres)
                        Return objCommande.ExecuteNonQuery()
                    End Using
                End If
                ' Reached only for bases not listed in glstBddSql.
                Return CommandeAccess(strRequete, strBase, objTransaction, intTimeOut, lstParametres).ExecuteNonQuery()
            Catch ex As Exception
                SignalerErreur(ex, strRequete, strBase, blnAfficherMessage, blnEcrireLog)
                ' -1 marks an error, which differs from a statement that touched 0 rows.
                Return -1
            End Try
        End Function

        ''' <summary>La base SQL Server du code répond-elle ?</summary>
        Public Function TestPresenceBaseDeDonneeSQL(ByVal strBase As String, ByVal intTimeOut As Integer) As Boolean
            Try
                ' The test opens or reuses the cached connection. When it succeeds, that
                ' connection stays open and keeps this timeout for every later query on the base.
                Return ConnexionSql(strBase, intTimeOut).State = ConnectionState.Open
            Catch ex As Exception
                GestionLogs.Ecrit_Log_Exception("Base SQL Server " & SQLGetDbNameFromModule(strBase) & " absente : " & ex.Message)
                Return False
            End Try
        End Function

    End Module

    Public Module SQLHelper

        Public Function IsBaseSQL(ByVal strBase As String) As Boolean
            ' The check is on the database name, so codes "7" and "1300" both go to SQL Server
            ' once "SE_SOCW" is listed.
            Return BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(strBase))
        End Function

    End Module

End Namespace
