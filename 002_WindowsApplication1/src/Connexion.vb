Option Explicit On
Imports System.Data.OleDb
Module Connexion
    ''' <summary>
    ''' Lock rows are inserted, refreshed and deleted under this id. The check in
    ''' ConnexionVerrouillage skips rows that carry it.
    ''' </summary>
    Private gintIdUtilisateur As Integer = TurboDLL.General.gintIdUtilisateur
    Private strNomMachine As String = System.Windows.Forms.SystemInformation.ComputerName()

    Public WithEvents TimerRAZ As New Timer
    Private intCompteurTimerRAZ As Integer = 0

    'Valeurs des types d'éléments dans la table connexion de la base CONNEXION
    Public Const TYPE_RELEVE_GROUPE1 As Integer = 53
    ''' <summary>
    ''' The lock check in this module reads only GROUPE1 and GROUPE4, and new rows are written as
    ''' GROUPE4.
    ''' </summary>
    Public Const TYPE_RELEVE_GROUPE2 As Integer = 54
    Public Const TYPE_RELEVE_GROUPE3 As Integer = 55
    Public Const TYPE_RELEVE_GROUPE4 As Integer = 56

    Public Const MODULE_RELEVE As Integer = 5

    'fonction de vérification et de connexion
    Public Sub ConnexionVerrouillage()

        ' Opens the shared lock base, starts the keep-alive timer, then looks for another holder.
        ' A row is inserted for this instance only if no other holder is found.
        Dim strReq As String
        Dim tableConnex As DataTable
        Dim taille As Integer
        Dim strConnexion As String
        Dim strConnexionConnexion As String = "SE_connexion" ' CORRECTIF bug base connexion

        strConnexion = ""

        strConnexion = "Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=" & TurboDLL.General.getBddPass & ";data source=" & System.IO.Path.Combine(GstrCheminAccesBases, strConnexionConnexion & GstrExtentionNouvelleBases) & ";persist security info=false" ' CORRECTIF bug base connexion

        If TurboDLL.BaseDeDonnees.objConnCONNEXION IsNot Nothing Then TurboDLL.BaseDeDonnees.objConnCONNEXION.Close()
        TurboDLL.BaseDeDonnees.objConnCONNEXION = New System.Data.OleDb.OleDbConnection(strConnexion)
        ' Open is outside any Try, so a failure here goes straight to the caller, before the timer
        ' starts or any lock row is read.
        TurboDLL.BaseDeDonnees.objConnCONNEXION.Open()

        'lancement du Timer pour assurer le maintien de la connexion
        TimerRAZ.Interval = 1000
        TimerRAZ.Start()

        ' Another instance holds the lock when it has a GROUPE1 or GROUPE4 row under a different
        ' user id. Rows under the same id are ignored.
        strReq = "SELECT connexion.IdConnexion As idconnexion, connexion.idModule As idmodule, connexion.idUtilModif As idUtilModif, connexion.Heure As Heure, connexion.idUtilisateur As idUtilisateur, connexion.TypeElement As TypeElement " & _
                "FROM connexion WHERE connexion.TypeElement in (" & TYPE_RELEVE_GROUPE1 & "," & TYPE_RELEVE_GROUPE4 & ") AND connexion.IdUtilisateur<>'" & gintIdUtilisateur & "';"


        tableConnex = RecupererDonneesBaseConnexion(strReq)
        If tableConnex Is Nothing Then
            FermetureProgramme(0)
            Exit Sub
        End If
        taille = tableConnex.Rows.Count()

        If taille <> 0 Then
            If GMode_Service Then
                TurboDLL.GestionLogs.Ecrit_Log_Exception("Le logiciel de télétransmission est en cours d'utilisation par une autre personne." & vbNewLine & vbNewLine & "Le programme va se terminer.")
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Le logiciel de télétransmission est en cours d'utilisation par une autre personne." & vbNewLine & vbNewLine & "Le programme va se terminer.", "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            FermetureProgramme(0)
        Else
            ' Quotes in the machine name are doubled so the SQL literal stays closed.
            strReq = "INSERT INTO connexion (idUtilisateur, NomMachine, idModule, idSociete, TypeElement) " & _
                    "VALUES (" & gintIdUtilisateur & ", '" & Replace(strNomMachine, "'", "''") & "', " & MODULE_RELEVE & ", " & 0 & ", " & TYPE_RELEVE_GROUPE4 & ");"
            ' CORRECTIF bug base connexion - on vérifie si la base de connexion existe en Tturbo ou non pour mettre à jour via le moteur TurboDLL
            If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeBDD.CONNEXION)) Then
                TurboDLL.BaseDeDonnees.ExecuterRequete(strReq, ListeBDD.CONNEXION, True, Nothing, True, -1, Nothing)
            Else
                ExecuterRequeteConnexion(strReq)
            End If
        End If
    End Sub

    'ex : ExecuterRequete("INSERT INTO EMPLOYES (idEmploy, Nom, Prenom) VALUES (1258, 'DUPOND', 'Jean' );")
    Function ExecuterRequeteConnexion(ByVal RequeteSQL As String) As Integer
        ' Errors are caught and shown in a message box. The caller then gets 0, the same as when
        ' no row matched.
        Dim objCmdSQL As OleDbCommand 'définition de l'objet de commande
        Dim NbLignes As Integer = 0

        Try
            'création de la commande à partir de la requête passée en argument
            objCmdSQL = New OleDbCommand(RequeteSQL, TurboDLL.BaseDeDonnees.objConnCONNEXION)

            'Exécution de la commande SQL et récupération du nombre de lignes concernées
            NbLignes = objCmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Erreur lors de l'accès aux données", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return NbLignes
    End Function

    ''' <summary>
    ''' Returns the result table, or Nothing after a message box when the query fails. The name
    ''' passed to Fill is only the key used to read the table back, so both uses must match.
    ''' </summary>
    Public Function RecupererDonneesBaseConnexion(ByVal strRequeteSQL As String) As DataTable
        'Initialisations 
        Dim DtsTable As New DataSet
        Dim DtaTable1 As New DataTable
        Dim DtaAdaptateur As OleDb.OleDbDataAdapter

        Try
            'Remplissage du DataSet
            DtaAdaptateur = New OleDb.OleDbDataAdapter(strRequeteSQL, TurboDLL.BaseDeDonnees.objConnCONNEXION)

            DtaAdaptateur.Fill(DtsTable, "GammeEntreprise")

            'Transfert dans la table 1
            DtaTable1 = DtsTable.Tables("GammeEntreprise")
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Problème lors de l'execution de la requete suivante : " & strRequeteSQL & vbLf & vbCr & " (" & ex.Message, _
                            "Problème lors de la conversion des bases", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        RecupererDonneesBaseConnexion = DtaTable1
    End Function

    Public Function Deconnexionverrouillage() As Boolean
        'Arret de la gestion de connexion
        TimerRAZ.Stop()

        ' The timer is stopped first so that no refresh UPDATE runs against the row while it is
        ' being deleted.
        Dim strReq As String
        strReq = ""

        'Suppression de la ligne de connexion dans la base
        strReq = "DELETE FROM connexion WHERE connexion.idUtilisateur='" & gintIdUtilisateur & "';"
        ' The DELETE removes every row under this user id, whatever its type or machine. False
        ' comes back only when an exception reaches this Catch, because on the OleDb path
        ' ExecuterRequeteConnexion catches errors itself.
        Try
            ' CORRECTIF bug base connexion - on vérifie si la base de connexion existe en Tturbo ou non pour mettre à jour via le moteur TurboDLL
            If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeBDD.CONNEXION)) Then
                TurboDLL.BaseDeDonnees.ExecuterRequete(strReq, ListeBDD.CONNEXION, True, Nothing, True, -1, Nothing)
            Else
                ExecuterRequeteConnexion(strReq)
            End If
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Exceptions are swallowed, so a failed refresh raises nothing out of the timer.
    ''' </summary>
    Private Sub TimerRAZ_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRAZ.Tick
        Try
            ' With 1000 ms ticks, the counter climbs from 0 to 60 over 60 ticks and the refresh
            ' runs on the 61st, about every 61 seconds. The counter is reset before the call, so a
            ' failed refresh waits a full cycle.
            If intCompteurTimerRAZ = 60 Then
                intCompteurTimerRAZ = 0
                ConnexionRAZDemandeModification(gintIdUtilisateur)
            Else
                intCompteurTimerRAZ += 1
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears idUtilModif and Heure on this user's rows but keeps the rows, so the lock stays held.
    ''' Returns the number of rows affected.
    ''' </summary>
    Private Function ConnexionRAZDemandeModification(ByVal intIdUtilisateur As Integer) As Integer
        Dim strReq As String
        Dim intNbLignes As Integer = 0
        strReq = "UPDATE connexion SET idUtilModif=NULL, Heure=NULL WHERE idUtilisateur='" & intIdUtilisateur & "';"
        ' CORRECTIF bug base connexion - on vérifie si la base de connexion existe en Tturbo ou non pour mettre à jour via le moteur TurboDLL
        If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeBDD.CONNEXION)) Then
            intNbLignes = TurboDLL.BaseDeDonnees.ExecuterRequete(strReq, ListeBDD.CONNEXION, True, Nothing, True, -1, Nothing)
        Else
            intNbLignes = ExecuterRequeteConnexion(strReq)
        End If
        Return intNbLignes
    End Function

End Module
