Imports TurboDLL
Imports TurboDLL.GestionLogs
Imports TurboDLL.BaseDeDonnees
Imports BDD = TurboDLL.BaseDeDonnees
Imports System.Data.OleDb
Imports Classes_Teletransmission_EBICS
Imports System.Data.SqlClient
Imports TurboDLL.GestionFichierXML
Imports System.IO

Module General
    Public Const CPROXY_DETECTION As Integer = -3
    ''' <summary>
    ''' ANSI entry point for reading INI values; LireFichierINI is the only caller and passes a
    ''' StringBuilder of MAX_ENTRY characters as the receiving buffer.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Long
    ''' <summary>
    ''' Capacity, in characters, of the buffer handed to GetPrivateProfileString; a longer INI value
    ''' comes back truncated to fit this buffer.
    ''' </summary>
    Private Const MAX_ENTRY As Integer = 32768
    ''' <summary>
    ''' Data folder of the current profile. TestPresenceBase, the SQL branches of the Ouverture
    ''' functions and Main all rewrite it from RecupererCheminDonneesProfil, and every Access file
    ''' path is combined from it.
    ''' </summary>
    Public GstrCheminAccesBases As String
    Public Commande_Manuelle As String
    Public Numero_Serie As String
    ''' <summary>
    ''' Scratch values shared by the three Ouverture functions; each call overwrites them before
    ''' building its own connection string.
    ''' </summary>
    Dim sConnection As String
    Dim strNomFichier As String
    Public FrmDialogCommunication As FormDialogCommunication
    Public GFrmSignature As FormSignature
    Public IniFile As String
    Public GBPEuroIniFile As String
    ''' <summary>
    ''' Identifier of this execution in the RELANCE table. Zero means "not drawn yet"; Main draws it
    ''' only once, so re-entrant Main calls reuse the same value.
    ''' </summary>
    Public gintIDEXE As Integer = 0
    Public frmAnalyseFichier As FormAnalyseFichier
    Public isRenouvellementAutoHCS As Boolean
    Public HeureTeletranmission As Date
    Public GDefautLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Public GListeFichier_A_Envoyer_Apres_Signature As Communication.Liste_Fichier
    ''' <summary>
    ''' While True, FermetureProgramme returns at once without purging, closing or exiting, which
    ''' lets the renewal loops in Main run one inner Main per line without the process ending.
    ''' </summary>
    Public glbIsRenouvellementCertificatsEnCours As Boolean = False

    Public FrmResultat As New FrmResultat
    Public GMode_automatique As Boolean = False 'exécution avec un évenement 
    Public GMode_automatique_Close As Boolean = False 'fermeture automatique de l'application
    Public GMode_SEPAmail As Boolean = False 'mode d'exécution appeler pour la génération SEPAmail sans les heures de table
    Public gstrPasswordAuto As String = ""
    Public GblnAlerteCertificatDejaVue As Boolean = False
    ''' <summary>
    ''' Overwritten in Main from EBICS/WARNING_EXPIRATION in the bp_etew INI file, with "3" as the
    ''' fallback text.
    ''' </summary>
    Public GintWarning_Expiration As Integer = 3
    Public GMode_Depuis_TSS As Boolean = False 'Lancement automatique depuis TSS
    Public GMode_Service As Boolean = False 'Lancement en tant que service
    Public Mode_Reseau As Boolean = False 'version de BPEuro en réseau
    'Ajout 24/07/2017
    Public clsDonneesUtilisateurCommunication As clsDonneesAAfficherCommunication = clsDonneesAAfficherCommunication.getInstance()
    'Modif 18/02/2016 : RI 17886 Ajout du classe 
    Public ListeBDD As clsListeTypeBDD = clsListeTypeBDD.getInstance
    ''' <summary>
    ''' Holds the string codes that callers pass as a database selector; ExecuterRequete and
    ''' RecupererDonneesBase_obsolete compare strBase against SOC and LOG to choose the OLE DB
    ''' connection.
    ''' </summary>
    Friend Class clsListeTypeBDD
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Filled lazily by getInstance; the private constructor leaves getInstance as the only way
        ''' to obtain an instance.
        ''' </summary>
        Private Shared instance As clsListeTypeBDD
        ''' <summary>
        ''' Codes are compared as strings, so "1300" matches SOC while a numeric 1300 converted
        ''' elsewhere would have to produce the same text.
        ''' </summary>
        Public CONNEXION As String = "100"
        Public BPEURO As String = "200"
        Public BPBQUEAG As String = "300"
        Public BPCPVille As String = "400"
        Public PAYSDEVISE As String = "500"
        Public BPBQUEINT As String = "600"
        Public COFACERATING As String = "700"
        Public RELEVELCR As String = "800"
        Public SEMAPHORE As String = "900"
        Public SWIFT_BICPlusIBAN As String = "1000"
        Public BPBICSEPA As String = "1100"
        Public LOG As String = "1200"
        Public SOC As String = "1300"
        Public TRA As String = "1400"
        'Pattern singleton
        Public Shared Function getInstance() As clsListeTypeBDD
            ' The first request creates the instance; every later request returns that same
            ' object.
            If IsNothing(instance) Then
                instance = New clsListeTypeBDD
            End If
            Return instance
        End Function
    End Class

    ''' <summary>
    ''' Appended to the base names (SE_ETEW, SE_SOCW, SE_LOGW) when building the Access file path.
    ''' </summary>
    Public GstrExtentionNouvelleBases As String = ".accdb"
    ''' <summary>
    ''' Profile name looked up in Config.XML; an empty value is replaced by "_DEFAULT_" before each
    ''' lookup.
    ''' </summary>
    Public GProfil As String = "_DEFAULT_"
    Public gstrNomUtilisateurProfilEnCours As String = ""
    ''' <summary>
    ''' Configuration singleton; Main points it at Config.XML and deserializes it before any profile
    ''' lookup.
    ''' </summary>
    Public GConfigXMLSe As CONFIG_SE = CONFIG_SE.getInstance
    Public GblnMultiSign As Boolean = False
    Public GblnConfirmationAuto As Boolean = False
    Public gstrCauseArret As String = Nothing
    Public IconeSuiteEntreprise As Icon = Nothing
    Public LogoSuiteEntreprise As Image = Nothing
    Public LogoBandeau As Image = Nothing
    Public LogoTurbo As Image = Nothing

    ''' <summary>
    ''' Ouverture de la base Trans et Soc
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OuvertureBases() As Boolean
        ' Déclaration de la chaîne de connexion
        '----------------------------
        Try
            ' TestPresenceBase also refreshes GstrCheminAccesBases from the current profile, so
            ' the path combined below is always the profile's data folder.
            If TestPresenceBase("SE_etew.accdb") Then
               
                strNomFichier = "SE_ETEW"

                ' The Access file path is GstrCheminAccesBases + "SE_ETEW" +
                ' GstrExtentionNouvelleBases; the password comes from TurboDLL.General.getBddPass.
                sConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=" & TurboDLL.General.getBddPass() & ";data source=" & _
                IO.Path.Combine(GstrCheminAccesBases, strNomFichier & GstrExtentionNouvelleBases) & ";persist security info=false"
                ' Any previous Trans connection is closed first so reopening does not leave the
                ' old one holding the file.
                If objConnTRANS IsNot Nothing Then objConnTRANS.Close()
                objConnTRANS = New OleDb.OleDbConnection(sConnection)
                objConnTRANS.Open()
                'Ajout 30/01/2018
                If Mode_Reseau Then
                    ' In network mode a lock is taken right after opening; FermetureProgramme and
                    ' Main release it through Deconnexionverrouillage.
                    ConnexionVerrouillage()
                    'Fin Ajout 30/01/2018
                End If
                Return True
            Else
                ' A missing Trans base is fatal: the message is always logged, shown only outside
                ' automatic mode, then the program is ended.
                Dim ltext As String = "La base " & GstrCheminAccesBases & "\SE_etew.accdb n'a pas été trouvée. Le programme va se terminer"
                Ecrit_Log_Exception(ltext)
                If Not GMode_automatique Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("La base " & GstrCheminAccesBases & "\SE_etew.accdb n'a pas été trouvée. Le programme va se terminer", "Turbo Télétransmission")
                End If

                ' FermetureProgramme normally ends the process here; if a certificate renewal is
                ' in progress it returns, and the function then falls out with its default False.
                FermetureProgramme()
            End If
        Catch ex As System.Exception
            ' Exceptions are not fatal here: the error is logged, shown outside automatic mode and
            ' False is returned so the caller decides (Initialisation ends the program).
            Dim ltext As String = "Erreur lors d'ouverture des bases" & vbCrLf & ex.Message

            Ecrit_Log_Exception(ltext)
            If Not GMode_automatique Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Erreur lors d'ouverture des bases", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Return False
        End Try

       
    End Function

    ''' <summary>
    ''' Ouverture de la base Society
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OuvertureBasesSociete() As Boolean
        Try
            ' In SQL Server mode no OLE DB connection is opened; only the profile path and the
            ' presence of the database on the server are checked.
            If TurboDLL.SQLHelper.IsBaseSQL(ListeModule.ModuleSociete.BDD) Then
                'Modif 30/03/2016 : On renseigne le chemin de la base uniquement si on se connecte à SQL Server 
                'test GProfil = "" on le modifie en _DEFAULT_ (pour Nothing et à null)
                If GProfil = "" Then GProfil = "_DEFAULT_"
                GstrCheminAccesBases = RecupererCheminDonneesProfil(GProfil)
                If Not BDD.TestPresenceBaseDeDonneeSQL(ListeModule.ModuleSociete.BDD, -1) Then
                    ' Unlike OuvertureBases, this message is shown even in automatic mode and the
                    ' failure is not logged.
                    DevExpress.XtraEditors.XtraMessageBox.Show("La base SE_socw n'a pas été trouvée au niveau du SQL Server. Le programme va essayer de poursuivre.", "Télétransmission")
                    Return False
                End If

            Else
                ' The Access branch mirrors OuvertureBases, but a missing Société base only shows
                ' a message and returns False, and the program keeps running.
                If TestPresenceBase("SE_socw.accdb") Then

                    strNomFichier = "SE_SOCW"

                    sConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=" & TurboDLL.General.getBddPass() & ";data source=" & _
                           IO.Path.Combine(GstrCheminAccesBases, strNomFichier & GstrExtentionNouvelleBases) & ";persist security info=false"


                    ' The previous Société connection is closed before being replaced.
                    If objConnSOC IsNot Nothing Then objConnSOC.Close()
                    objConnSOC = New OleDb.OleDbConnection(sConnection)
                    objConnSOC.Open()
                    Return True
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("La base " & GstrCheminAccesBases & "\SE_socw.accdb n'a pas été trouvée. Le programme va essayer de poursuivre.", "Télétransmission")

                    Return False
                End If
            End If
        Catch ex As System.Exception
            ' Errors are shown to the user but not written to the exception log.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Erreur lors d'ouverture des bases", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ouverture de la base Log
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OuvertureBasesLog() As Boolean
        Try
            'Nouvelle gestion des bases LOG en SQL
            If TurboDLL.SQLHelper.IsBaseSQL(ListeBDD.LOG) Then
                'Modif 30/03/2016 : On renseigne le chemin de la base uniquement si on se connecte à SQL Server 
                'test GProfil = "" on le modifie en _DEFAULT_ (pour Nothing et à null)
                If GProfil = "" Then GProfil = "_DEFAULT_"
                GstrCheminAccesBases = RecupererCheminDonneesProfil(GProfil)
                If Not BDD.TestPresenceBaseDeDonneeSQL(ListeBDD.LOG, -1) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("La base SE_LOGW n'a pas été trouvée au niveau du SQL Server. Le programme va essayer de poursuivre.", "Télétransmission")
                    Return False
                End If
            Else
                ' Same Access pattern as the Trans base, with SE_LOGW as the file name and
                ' objConnLOG as the shared connection.
                If TestPresenceBase("SE_LOGW.accdb") Then

                    strNomFichier = "SE_LOGW"

                    sConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=" & TurboDLL.General.getBddPass() & ";data source=" & _
                           IO.Path.Combine(GstrCheminAccesBases, strNomFichier & GstrExtentionNouvelleBases) & ";persist security info=false"

                    ' The previous Log connection is closed before being replaced.
                    If objConnLOG IsNot Nothing Then objConnLOG.Close()
                    objConnLOG = New OleDb.OleDbConnection(sConnection)
                    objConnLOG.Open()
                    Return True
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("La base " & GstrCheminAccesBases & "\SE_LOGW.accdb n'a pas été trouvée. Le programme va essayer de poursuivre.", "Télétransmission")
                    Return False
                End If
            End If
        Catch ex As System.Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Erreur lors d'ouverture de la base de Log", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fermeture de la base Trans et Soc
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FermetureBases() As Boolean
        ' Each close sits in its own Try so a connection that is Nothing or already broken does
        ' not stop the others from closing; the result is always True.
        Try
            objConnTRANS.Close()
        Catch

        End Try


        Try
            objConnLOG.Close()

        Catch

        End Try

        Try
            objConnSOC.Close()

        Catch

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Fermeture de la base Log
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FermetureBasesLog() As Boolean

        ' Any failure, including objConnLOG being Nothing, is swallowed and True is returned.
        Try
            objConnLOG.Close()

        Catch ex As Exception

        End Try

        Return True
    End Function

    ''' <summary>
    ''' TABLE RELANCE
    ''' Purge de la table RELANCE lors du télétransmission FULL
    ''' Le 09/06/2015 : #M2SB si le lancement est FULL, on vide complètement la table relance
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PurgeTableRelanceFULL() As Boolean
        ' Removes every RELANCE row regardless of execution id, unlike PurgeTableRelance which
        ' keeps recent rows of other executions.
        Dim requete = "DELETE FROM RELANCE;"

        'Si on utilise une base SQL Server, on utilise la requete paramétrée
        If BDD.glstBddSql IsNot Nothing AndAlso BDD.glstBddSql.Contains(BDD.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            BDD.ExecuterRequete(requete, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            ExecuterRequete(requete, ListeModule.ModuleTransmission.BDD)
        End If

        ' Waits 400 ms after the delete before returning to the caller.
        Threading.Thread.Sleep(400)
    End Function

    ''' <summary>
    ''' TABLE RELANCE
    ''' Purge de la table RELANCE lors du démarrage de la télétransmission
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PurgeTableRelance()

        'Si on utilise une base SQL Server, on utilise la requete paramétrée
        If BDD.glstBddSql IsNot Nothing AndAlso BDD.glstBddSql.Contains(BDD.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            '13/02/2014 purge de la table Relance des exécutions > 30 min 
            Dim requete = "DELETE FROM RELANCE WHERE IDEXE=" & gintIDEXE & " OR IDEXE IS NULL OR TIMESTAMP_EXE IS NULL OR TIMESTAMP_EXE <= " & TurboDLL.General.SQLFormaterDate(Now.AddMinutes(-30)) & ";"
            ' Rows removed: this execution's own rows, rows with no IDEXE or no timestamp, and
            ' rows stamped 30 minutes ago or earlier. Example: run at 10:00, a row of another
            ' execution stamped 9:25 is deleted, one stamped 9:45 is kept.
            If BDD.ExecuterRequete(requete, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing) = -1 Then
                Return False
            End If

            Return True
        Else

            ' The Access branch applies the same rule, formatting the cut-off time as an Access
            ' literal through FormaterDate(…, True) instead of SQLFormaterDate.
            Dim requete = "DELETE FROM RELANCE WHERE IDEXE=" & gintIDEXE & " OR IDEXE IS NULL OR TIMESTAMP_EXE IS NULL OR TIMESTAMP_EXE <= " & TurboDLL.General.FormaterDate(Now.AddMinutes(-30), True) & ";"

            ' -1 is the error value ExecuterRequete returns after logging; any other count,
            ' including 0 rows, counts as success.
            If ExecuterRequete(requete, ListeModule.ModuleTransmission.BDD) = -1 Then
                Return False
            End If

            Return True
        End If

    End Function

    ''' <summary>
    ''' TABLE RELANCE
    ''' Dis si le fichier en cours d'envoi est déjà en cours d'envoi par un autre programme.
    ''' Renvoi vrai si le fichier est déjà en cours d'envoi et faux sinon
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsFichierDejaEnEnvoi(strNomFichier As String, IDEXE As Integer)
        ' True when a different execution registered the same file name in RELANCE within the last
        ' 30 minutes, meaning that file is still being sent elsewhere.
        Dim requete As String = Nothing

        'Si on utilise une base SQL Server, on utilise la requete paramétrée
        If BDD.glstBddSql IsNot Nothing AndAlso BDD.glstBddSql.Contains(BDD.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            'Le 16/04/2015 : #M2SB Rajout de la condition sur le timeStamp. Pour ne pas empêcher le TDE de charger un fichier modifié durant la journée 
            '(le même nom de fichier est présent le lendemain dans la table relance)
            requete = "SELECT IDEXE FROM RELANCE" & " WHERE NOM_FICHIER='" & strNomFichier.Replace("'", "''") & "' AND IDEXE IS NOT NULL " & _
                      " AND TIMESTAMP_EXE >= " & TurboDLL.General.SQLFormaterDate(Now.AddMinutes(-30)) & " AND IDEXE<>" & IDEXE & ";"

        Else
            'Le 16/04/2015 : #M2SB Rajout de la condition sur le timeStamp. Pour ne pas empêcher le TDE de charger un fichier modifié durant la journée 
            '(le même nom de fichier est présent le lendemain dans la table relance)
            requete = "SELECT IDEXE FROM RELANCE" & " WHERE NOM_FICHIER='" & strNomFichier.Replace("'", "''") & "' AND IDEXE IS NOT NULL " & _
                      " AND TIMESTAMP_EXE >= " & TurboDLL.General.FormaterDate(Now.AddMinutes(-30), True) & " AND IDEXE<>" & IDEXE & ";"
        End If

        ' A Nothing result (query failure) is treated the same as no matching row, so the file is
        ' reported as not in progress.
        Dim dtRelance As DataTable = BDD.RecupererDonneesBase(requete, ListeModule.ModuleTransmission.BDD, True, Nothing, -1, Nothing, Nothing)
        ' Example: the name is stamped by execution 42 ten minutes ago and we are execution 7 →
        ' one row → True; stamped 45 minutes ago → no row → False.
        If dtRelance IsNot Nothing AndAlso dtRelance.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Shuts the program down: purges RELANCE, releases the network lock, closes the bases, prints
    ''' the log when launched with GMode_Depuis_TSS, then ends the process.
    ''' </summary>
    Public Sub FermetureProgramme(Optional TypeExit As Integer = 0)
        'Modif 30/09/2016 : #M2SB Sur le BPEuro service, la méthode ne doit pas s'arrêter lorsque les renouvellements sont en cours, 
        'afin de nettoyer la table Relance. 
        If glbIsRenouvellementCertificatsEnCours Then Exit Sub

        ' AndAlso binds tighter than OrElse, so this reads: the OLE DB Trans connection is open,
        ' or (Trans is on SQL Server and its SQL connection exists and is open).
        If (objConnTRANS IsNot Nothing AndAlso objConnTRANS.State = ConnectionState.Open) OrElse (TurboDLL.SQLHelper.IsBaseSQL(ListeModule.ModuleTransmission.BDD)) AndAlso objConnTRANS_SQL IsNot Nothing AndAlso objConnTRANS_SQL.State = ConnectionState.Open Then
            ' The purge runs only when a Trans connection is usable; otherwise RELANCE rows are
            ' left for a later purge to clear once they are 30 minutes old.
            PurgeTableRelance()
        End If

        'Ajout 30/01/2018
        If Mode_Reseau Then
            ' Releases the lock taken by ConnexionVerrouillage in network mode.
            Deconnexionverrouillage()
        End If
        'Fin Ajout 30/01/2018
        Call FermetureBases()
        ' The log is printed after the bases are closed, only for runs started with
        ' GMode_Depuis_TSS.
        If (GMode_Depuis_TSS) Then
            'envoi du log
            TurboDLL.General.PrintLog(True)
        End If
        ' A non-zero TypeExit ends the process with that exit code through Environment.Exit; zero
        ' uses the VB End statement.
        If (TypeExit <> 0) Then
            Environment.Exit(TypeExit)
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Runs a SELECT on one of the OLE DB connections chosen by strBase and returns the filled
    ''' table, or Nothing on an OLE DB error.
    ''' </summary>
    Public Function RecupererDonneesBase_obsolete(ByVal strRequeteSQL As String, Optional ByVal blnAfficherMessage As Boolean = True, Optional ByVal strBase As String = "") As DataTable
        Dim dtsGlobal As New DataSet
        Dim dtGlobal As New DataTable
        Dim adpTemp As OleDb.OleDbDataAdapter

        Try
            ' Both the SOC code and the Société module's database code route to objConnSOC; LOG
            ' goes to objConnLOG and any other value, including "", to objConnTRANS.
            If strBase = ListeBDD.SOC Or strBase = ListeModule.ModuleSociete.BDD Then
                adpTemp = New OleDb.OleDbDataAdapter(strRequeteSQL, objConnSOC)
            ElseIf strBase = ListeBDD.LOG Then
                adpTemp = New OleDb.OleDbDataAdapter(strRequeteSQL, objConnLOG)
            Else
                adpTemp = New OleDb.OleDbDataAdapter(strRequeteSQL, objConnTRANS)
            End If
            ' The table name is only a key used to fetch the filled table back out of the DataSet.
            adpTemp.Fill(dtsGlobal, "Suite Entreprise v2 - Communication")

            dtGlobal = dtsGlobal.Tables.Item("Suite Entreprise v2 - Communication")
        Catch ex As OleDbException
            ' The message and the program shutdown happen only when blnAfficherMessage is True;
            ' otherwise Nothing is returned silently. Exceptions other than OleDbException
            ' propagate to the caller.
            If blnAfficherMessage Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Problème lors de l'execution de la requete suivante : " & strRequeteSQL & Chr(10) & Chr(13) & " (" & ex.Message, "Problème lors de la connexion aux bases de données", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Call FermetureProgramme()
            End If
            Return Nothing
        End Try
        Return dtGlobal
    End Function

    ''' <summary>
    ''' Runs a non-query statement on the OLE DB connection selected by strBase and returns the
    ''' affected row count, or -1 after logging when anything fails.
    ''' </summary>
    Public Function ExecuterRequete(ByVal strRequeteSQL As String, Optional ByVal strBase As String = "") As Integer
        Dim intResutat As Integer = 0
        Dim cmdTemp As OleDb.OleDbCommand

        Try
            ' Only the SOC and LOG codes are recognised; every other value, including the module
            ' codes passed by callers, falls through to the Trans connection.
            If strBase = ListeBDD.SOC Then
                If objConnSOC.State = ConnectionState.Closed Then objConnSOC.Open()
                cmdTemp = New OleDb.OleDbCommand(strRequeteSQL, objConnSOC)
            ElseIf strBase = ListeBDD.LOG Then
                If objConnLOG.State = ConnectionState.Closed Then objConnLOG.Open()
                cmdTemp = New OleDb.OleDbCommand(strRequeteSQL, objConnLOG)
            Else
                ' A closed connection is reopened on demand, so callers do not have to call the
                ' Ouverture functions first for an existing connection.
                If objConnTRANS.State = ConnectionState.Closed Then
                    ' An empty connection string means the Trans connection was never configured;
                    ' the string is rebuilt from the profile path.
                    If objConnTRANS.ConnectionString = String.Empty Then
                        Dim strConnexion As String
                        ' When the path is still empty, TestPresenceBase resolves it from the
                        ' profile and checks that SE_etew.accdb exists; failure throws into the
                        ' Catch below and the call returns -1.
                        If TurboDLL.General.IsEmpty(GstrCheminAccesBases, True) Then
                            Dim bln As Boolean = TestPresenceBase("SE_etew.accdb")
                            If Not bln Then Throw New Exception("Impossible de trouver la base " & GstrCheminAccesBases)
                        End If
                        '02/05/2017 : Correction des problèmes de partage et de libération des bases
                        'le mode partagé est 3
                        strConnexion = "Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=" & TurboDLL.General.getBddPass() & ";Data Source=" & _
                                  Path.Combine(GstrCheminAccesBases, "SE_ETEW.accdb") & ";Mode=" & 3 & ";Persist Security Info=False"
                        ' Per the comment above, Mode=3 opens the Access file in shared mode.
                        objConnTRANS = New OleDbConnection(strConnexion)
                    End If
                    objConnTRANS.Open()
                End If
                cmdTemp = New OleDb.OleDbCommand(strRequeteSQL, objConnTRANS)
            End If

            ' ExecuteNonQuery returns the number of rows affected by the statement.
            intResutat = cmdTemp.ExecuteNonQuery

        Catch ex As Exception
            'Modif 25/1/2016 : Pour bpeuro_service, ne pas afficher de messagebox
            If strBase <> ListeBDD.SOC AndAlso strBase <> ListeBDD.LOG AndAlso GMode_Service = False Then
                ' The message box appears only for the Trans base and outside service mode; SOC
                ' and LOG failures are only logged.
                DevExpress.XtraEditors.XtraMessageBox.Show("Erreur lors de l'accès aux données. " & ex.Message, "Télétransmission")
            End If
            Ecrit_Log_Exception("Erreur lors de l'accès aux données" & ex.Message)
            Ecrit_Log_Exception("Requete = " & strRequeteSQL & " Base = " & strBase)
            ' -1 is the failure value callers test for.
            intResutat = -1

        End Try

        Return intResutat
    End Function

    Public Function ExecuterTransaction(ByVal requetesSQL() As String, ByVal intBase As Integer) As Integer
        Dim intResutat As Integer = 0
        Dim CMDExecution As OleDb.OleDbCommand
        ' The batch always runs on the Trans connection, which must already be open for
        ' BeginTransaction. The result is the sum of rows affected by each statement, or -1 when
        ' the batch fails.
        CMDExecution = objConnTRANS.CreateCommand
        ' BeginTransaction needs objConnTRANS to be open already; a closed connection throws
        ' before the Try, straight to the caller.
        Dim OBJTrans As OleDb.OleDbTransaction = objConnTRANS.BeginTransaction()
        'Assign transaction object for a pending local transaction
        CMDExecution.Connection = objConnTRANS
        CMDExecution.Transaction = OBJTrans

        Dim intBoucle As Integer = 0
        With OBJTrans
            Try
                ' Example: three statements touching 2, 0 and 5 rows return 7.
                For intBoucle = 0 To requetesSQL.Length - 1
                    CMDExecution.CommandText = requetesSQL(intBoucle)
                    intResutat += CMDExecution.ExecuteNonQuery()
                Next
                ' The commit happens only after every statement succeeded; the first failure skips
                ' the remaining statements and rolls back all of them.
                OBJTrans.Commit()

            Catch ex As Exception
                intResutat = -1
                Ecrit_Log_Exception("Erreur lors de l'exécution de la transaction : " & ex.Message)
                Try
                    ' If the rollback itself fails, its error is shown only when the transaction
                    ' still has a connection, and -1 is returned either way.
                    OBJTrans.Rollback()
                Catch ex2 As OleDbException
                    If OBJTrans.Connection IsNot Nothing Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(ex2.ToString, "Télétransmission")
                    End If
                End Try
            End Try
        End With

        Return intResutat
    End Function

    ''' <summary>
    ''' Converts one cell to SQL literal text for building statements: Boolean as True/False, other
    ''' values quoted, upper-cased and stripped of apostrophes, DBNull as NULL.
    ''' </summary>
    Public Function RecupererDonneesLigne(ByVal objTableTemp As DataTable, ByVal intLigne As Integer, ByVal strItem As String) As String
        Dim strDonnes As String = ""
        Dim strTypeDonnees As String = "" 'Date, Logique, Caractère, Montant
        ' The branch is chosen by the runtime type name of the cell value.
        If objTableTemp.Rows(intLigne).Item(strItem).GetType().ToString() = "System.Boolean" Then
            ' The Boolean converts to the text True or False, left unquoted.
            strDonnes = (objTableTemp.Rows(intLigne).Item(strItem))
        ElseIf objTableTemp.Rows(intLigne).Item(strItem).GetType().ToString() = "System.String" Then
            '31/01/08 gestion erreur enregistrement base SOCW
            If objTableTemp.Rows(intLigne).Item(strItem) Is DBNull.Value Then
                strDonnes = "''"
            Else
                ' Apostrophes are removed rather than escaped, e.g. "l'avis" becomes 'LAVIS'.
                strDonnes = "'" & objTableTemp.Rows(intLigne).Item(strItem).ToString().Replace("'", "").ToUpper & "'"
            End If
        Else
            '31/01/08 gestion erreur enregistrement base SOCW
            'Qnd le champ n'existe pas
            If objTableTemp.Rows(intLigne).Item(strItem) Is DBNull.Value Then
                ' A DBNull cell becomes the unquoted keyword NULL.
                strDonnes = "NULL"
            Else
                ' Numbers, dates and other values are quoted as text using their ToString form,
                ' upper-cased and with apostrophes removed.
                strDonnes = "'" & objTableTemp.Rows(intLigne).Item(strItem).ToString().Replace("'", "").ToUpper & "'"
            End If

        End If
        Return strDonnes
    End Function
    ''' <summary>
    ''' Builds an Access date literal in month/day/year order without zero padding and without the
    ''' time, e.g. month 3, day 5 gives #3/5/&lt;year&gt;#.
    ''' </summary>
    Public Function FormaterDate(ByVal date1 As Date) As String
        Dim strRetour As String = ""
        strRetour = "#" & date1.Month.ToString & "/" & date1.Day.ToString & "/" & date1.Year.ToString & "#"
        Return strRetour
    End Function

    ''' <summary>
    ''' Returns the value of one column from the first row of a SELECT built from the pieces given,
    ''' or Nothing when nothing comes back.
    ''' </summary>
    Public Function RecupererDonneeChamp(ByVal strBaseDeDonnees As String, ByVal strNomTable As String, ByVal strChampTable As String, ByVal strConditions As String, Optional strOrder As String = "")
        ' The statement is assembled by plain concatenation; strConditions and strOrder are
        ' inserted exactly as passed, and each clause is added only when its text is non-blank.
        Dim strRequete As String = "SELECT " & strChampTable & " FROM " & strNomTable
        If strConditions.Trim <> "" Then
            strRequete &= " WHERE " & strConditions
        End If
        If strOrder.Trim <> "" Then
            strRequete &= " ORDER BY " & strOrder
        End If
        ' A qualified name such as "T.NOM" is reduced to "NOM" because the result column carries
        ' no table prefix.
        If strChampTable.Contains(".") Then
            strChampTable = strChampTable.Substring(strChampTable.LastIndexOf(".") + 1)
        End If
        Dim dt As DataTable = BDD.RecupererDonneesBase(strRequete, strBaseDeDonnees, True, Nothing, -1, Nothing, Nothing)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            ' Only the first row is read; a NULL cell comes back as DBNull.Value, not Nothing.
            Return dt.Rows(0).Item(strChampTable)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' get data from an INI file
    ''' </summary>
    ''' <param name="strCheminFichier">Bppro ini file path</param>
    ''' <param name="Entete"></param>
    ''' <param name="Variable"></param>
    ''' <param name="StrDefault"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LireFichierINI(strCheminFichier As String, ByVal Entete As String, ByVal Variable As String, Optional StrDefault As String = "") As String
        ' Reads one INI value; a missing key yields StrDefault because the API copies the default
        ' into the buffer.
        Dim sDefault As String
        Dim sRetBuf As Text.StringBuilder

        sDefault = StrDefault
        Try
            sRetBuf = New Text.StringBuilder(MAX_ENTRY)
            ' The returned length is not used; the buffer content up to its terminator is the
            ' result.
            Dim lngSize As Integer = GetPrivateProfileString(Entete, Variable, sDefault, sRetBuf, MAX_ENTRY, strCheminFichier)
            Return sRetBuf.ToString()
        Catch exp As System.Exception
            ' Any exception during the call also yields the default text.
            Return sDefault
        End Try
    End Function

    ''' <summary>
    ''' Returns the API's result; WritePrivateProfileString creates the section and key when they do
    ''' not exist yet.
    ''' </summary>
    Public Function EcrireFichierINI(strCheminFichier As String, ByVal Entete As String, ByVal Variable As String, ByVal Valeur As String) As Long
        Return WritePrivateProfileString(Entete, Variable, Valeur, strCheminFichier)
    End Function

    ''' <summary>
    ''' Loads the icon and logos that match the logo package number read by
    ''' TurboDLL.General.LireFichierIniLogo.
    ''' </summary>
    Public Sub gestionLogo()

        Try
            TurboDLL.General.LireFichierIniLogo()

            ' Resources are read from the file-based resource set named "images" in the
            ' application's startup folder.
            Dim rm As Resources.ResourceManager = Resources.ResourceManager.CreateFileBasedResourceManager("images", System.Windows.Forms.Application.StartupPath, Nothing)

            Dim strIcone As String = Nothing, strLogoCentre As String = Nothing, strLogoHeader As String = Nothing, strBandeau As String = Nothing

            ' Package numbers 0–9 are zero-padded, e.g. 3 gives "Icone0332" and "bandeau_03"; 10
            ' and above are used as is, e.g. 12 gives "Icone1232" and "bandeau_12".
            If TurboDLL.General.gintLogoPackage >= 0 AndAlso TurboDLL.General.gintLogoPackage <= 9 Then
                strIcone = "Icone0" & TurboDLL.General.gintLogoPackage.ToString & "32"

                strLogoCentre = "accueil_logo_0" & TurboDLL.General.gintLogoPackage.ToString
                strLogoHeader = "_accueil_logo_0" & TurboDLL.General.gintLogoPackage.ToString
                strBandeau = "bandeau_0" & TurboDLL.General.gintLogoPackage.ToString
            ElseIf TurboDLL.General.gintLogoPackage >= 10 Then
                strIcone = "Icone" & TurboDLL.General.gintLogoPackage.ToString & "32"

                strLogoCentre = "accueil_logo_" & TurboDLL.General.gintLogoPackage.ToString
                strLogoHeader = "_accueil_logo_" & TurboDLL.General.gintLogoPackage.ToString
                strBandeau = "bandeau_" & TurboDLL.General.gintLogoPackage.ToString
            Else
                ' A negative package number falls back to the "00" resources.
                strIcone = "Icone0032"

                strLogoCentre = "accueil_logo_00"
                strLogoHeader = "_accueil_logo_00"
                strBandeau = "bandeau_00"
            End If

            ' Each resource is fetched by name and assigned to the shared globals used by the
            ' forms.
            IconeSuiteEntreprise = rm.GetObject(strIcone)
            LogoSuiteEntreprise = rm.GetObject(strLogoCentre)
            LogoBandeau = rm.GetObject(strBandeau)
            LogoTurbo = rm.GetObject("accueil_logoturbo")

        Catch ex As Exception
            ' Any failure while loading is reported through TurboDLL's alert helper and the
            ' globals keep whatever was assigned before the failure.
            TurboDLL.Alerte1.AlerteAfficherMessage(8324, "Probleme de chargement de l'icone et du logo", "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Resolves the profile's data folder into GstrCheminAccesBases (a side effect every caller
    ''' relies on) and checks that the given Access file exists there.
    ''' </summary>
    Private Function TestPresenceBase(Optional ByVal Fichier_ACCDB As String = "SE_etew.accdb") As Boolean
        Dim bln As Boolean = True
        'test GProfil = "" on le modifie en _DEFAULT_ (pour Nothing et à null)
        If GProfil = "" Then GProfil = "_DEFAULT_"
        GstrCheminAccesBases = RecupererCheminDonneesProfil(GProfil)
        ' An empty data folder, e.g. an unknown profile, counts as "base absent".
        If GstrCheminAccesBases <> "" Then
            If Not TestPresenceFichier(GstrCheminAccesBases & "\" & Fichier_ACCDB) Then
                bln = False
            End If
        Else
            bln = False
        End If
        Return bln
    End Function

    Public Function TestPresenceFichier(ByVal strFichier As String) As Boolean

        If Not IO.File.Exists(strFichier) Then
            Return False
        Else
            Return True
        End If
    End Function
    Public Function TestPresenceRepertoire(ByVal strRepertoire As String) As String
        If Not IO.Directory.Exists(strRepertoire) Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Copies the serial number from the configuration loaded from Config.XML.
    ''' </summary>
    Public Sub RecupererNumeroSerie()

        Numero_Serie = GConfigXMLSe.NUM_SERIE
    End Sub

    ''' <summary>
    ''' Renvoi le chemin des données en fonction du profil passé en paramètre. get path of the "Données" folder
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RecupererCheminDonneesProfil(NomProfil As String) As String
        ' Finds the profile in Config.XML, loads its SQL Server settings and returns its data
        ' folder; returns "" when the collection is missing or no profile matches.
        Dim strChemin As String = ""
        If Not IsNothing(GConfigXMLSe.PROFILSCollection) Then
            For Each objProfils As PROFILS In GConfigXMLSe.PROFILSCollection
                ' Entries are compared with the global GProfil; NomProfil is used only in the
                ' not-found message below.
                If objProfils.NOM = GProfil Then
                    ' Matching a profile also refreshes the SQL Server connection string and
                    ' database list as a side effect.
                    GetParametresSQLServer(objProfils)
                    Return objProfils.CHEMINDONNEES
                End If
            Next

            'Profil non trouvé dans le fichier de config
            DevExpress.XtraEditors.XtraMessageBox.Show("Le profil " & NomProfil & " n'a pas été trouvé dans le fichier Config.XML", "Télétransmission")

        End If
        Return strChemin
    End Function

    ''' <summary>
    ''' Récupération des paramètres SQL Server à partir du Bpeuro.ini et du profil
    ''' </summary>
    ''' <param name="profil"></param>
    ''' <remarks></remarks>
    Private Sub GetParametresSQLServer(Optional profil As PROFILS = Nothing)
        ' Builds BDD.gstrConnectionString and BDD.glstBddSql, first from the [SQL] section of the
        ' INI file, then overridden by the profile's encrypted settings when present.
        Try
            Dim clsFichierIni As TurboDLL.GestionDesFichiersIni.GestionFichierIni = Nothing
            ' The INI path set in TurboDLL is preferred; otherwise Bpeuro.ini next to the
            ' executable is used.
            If Not String.IsNullOrEmpty(TurboDLL.GestionDesFichiersIni.gstrPathBPEuroIni) Then
                clsFichierIni = New TurboDLL.GestionDesFichiersIni.GestionFichierIni(TurboDLL.GestionDesFichiersIni.gstrPathBPEuroIni)
            Else
                Dim strCheminIni As String = My.Application.Info.DirectoryPath & "\Bpeuro.ini"
                clsFichierIni = New TurboDLL.GestionDesFichiersIni.GestionFichierIni(strCheminIni)
            End If

            Try
                ' The list is upper-cased and split on commas, e.g. "trans,log" adds TRANS and
                ' LOG; names already in the list are not added twice, and the existing list is not
                ' cleared.
                Dim strListeBdd As String = clsFichierIni.LireINI("SQL", "ListeBdd", "").ToUpper
                If Not String.IsNullOrEmpty(strListeBdd) Then
                    For Each strBdd As String In strListeBdd.Split(","c)
                        If Not BDD.glstBddSql.Contains(strBdd) Then BDD.glstBddSql.Add(strBdd)
                    Next
                End If
            Catch
            End Try

            ' The login and password in the INI connection string are replaced by the values from
            ' TurboDLL's helpers; a malformed string leaves gstrConnectionString unchanged.
            Try
                Dim strConnectionString As String = clsFichierIni.LireINI("SQL", "ConnectionString", "")
                Dim builder As New SqlConnectionStringBuilder(strConnectionString)
                builder.UserID = TurboDLL.General.getBddLoginSQLServer()
                builder.Password = TurboDLL.General.getBddPassSQLServer()
                BDD.gstrConnectionString = builder.ToString()
            Catch
            End Try

            ' Profile settings are applied after the INI ones, so an encrypted profile connection
            ' string replaces the INI one.
            If profil IsNot Nothing Then
                Dim strConnexionProfil As String = profil.SQL_SERVER_CONNECTION_STRING
                If Not String.IsNullOrEmpty(strConnexionProfil) Then
                    strConnexionProfil = cryptage.DeCrypter(strConnexionProfil)
                    Dim builderProfil As New SqlConnectionStringBuilder(strConnexionProfil)
                    builderProfil.UserID = TurboDLL.General.getBddLoginSQLServer()
                    builderProfil.Password = TurboDLL.General.getBddPassSQLServer()
                    BDD.gstrConnectionString = builderProfil.ToString()

                    Dim strListeBddProfil As String = profil.SQL_SERVER_LISTE_BDD
                    If Not String.IsNullOrEmpty(strListeBddProfil) Then
                        strListeBddProfil = cryptage.DeCrypter(strListeBddProfil)
                        ' A non-empty profile list replaces the whole list; an empty one leaves
                        ' the INI list in place.
                        BDD.glstBddSql.Clear()
                        For Each strBdd As String In strListeBddProfil.Split(","c)
                            If Not BDD.glstBddSql.Contains(strBdd) Then BDD.glstBddSql.Add(strBdd)
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' Failures inside the two inner Try blocks are ignored; only other errors reach this
            ' log entry.
            TurboDLL.General.AddErreurSev2ToLog("GetParametresSQLServer > Erreur > " & ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Renvoi true si le fichier peut etre lu en mode input/FileAccess.read
    ''' </summary>
    ''' <param name="strFilePath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isLectureFichierAuthorisee(strFilePath As String) As Boolean
        ' Opens the file for reading just to test access; any exception (missing file, lock,
        ' rights) gives False.
        Dim result As Boolean = True
        Dim fic As IO.FileStream = Nothing
        Try
            fic = New IO.FileStream(strFilePath, IO.FileMode.Open, IO.FileAccess.Read)
        Catch ex As Exception
            Return False
        Finally
            ' The Finally closes the stream on both paths, including after the Return False in the
            ' Catch.
            If fic IsNot Nothing Then fic.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Fonction principale de la télétransmission
    ''' </summary>
    ''' <param name="CmdArgs"></param>
    ''' <remarks></remarks>
    Public Sub Main(ByVal CmdArgs As String())
        ' Entry point and command dispatcher; also re-entered from the /msign, /sepamail_retour
        ' and certificate-renewal branches with a synthetic argument array.
        Try

            Randomize()
            ' Rnd returns values in [0, 1), so both identifiers fall in the range 1 to
            ' 1,000,000,000.
            TurboDLL.General.gintIdUtilisateur = Int((1000000000 * VBMath.Rnd()) + 1)
            ' Kept when already set, so re-entrant calls write and purge RELANCE rows under the
            ' same execution id.
            If gintIDEXE = 0 Then
                gintIDEXE = Int((1000000000 * VBMath.Rnd()) + 1)
            End If
            ' All paths are relative to the startup folder.
            IniFile = System.Windows.Forms.Application.StartupPath & "\bp_etew.ini"
            GBPEuroIniFile = System.Windows.Forms.Application.StartupPath & "\bpeuro.ini"
            LogDebugFile = System.Windows.Forms.Application.StartupPath & "\trail\etebac3c.log"
            Dim strPathLogCommunication As String = System.Windows.Forms.Application.StartupPath & "\LogCommunication\"
            ' A missing log path is written back to the INI first and then read again, so a path
            ' already present in the INI always wins.
            If LireFichierINI(IniFile, "LOG", "PATH_LOG_COMMUNICATION", "") = "" Then
                EcrireFichierINI(IniFile, "LOG", "PATH_LOG_COMMUNICATION", strPathLogCommunication)
            End If
            Communication.GPathLogCommunication = LireFichierINI(IniFile, "LOG", "PATH_LOG_COMMUNICATION", "")

            'Modif 16/02/2016 : Récupération des parametres SQL Serveur à partir du Bpeuro.ini
            Call GetParametresSQLServer(Nothing)

            '04/03/2015  Ajout d'un paramétrage pour la gestion du meilleur niveau de  log. Par défaut, le paramétrage est mis à false dans le fichier Bpeuro.ini
            TurboDLL.TSS.gblnFullLogDebug = CType(LireFichierINI(GBPEuroIniFile, "TSS", "Debug_Log", "False"), Boolean)

            Dim strPathLog As String = System.Windows.Forms.Application.StartupPath & "\log\"
            If LireFichierINI(IniFile, "LOG", "PATH_LOG_TECHNIQUE", "") = "" Then
                EcrireFichierINI(IniFile, "LOG", "PATH_LOG_TECHNIQUE", strPathLog)
            End If
            Communication.GDirectoryLogTechnique = LireFichierINI(IniFile, "LOG", "PATH_LOG_TECHNIQUE", "")

            ' modif : 284761
            GintWarning_Expiration = CType(LireFichierINI(IniFile, "EBICS", "WARNING_EXPIRATION", "3"), Integer)

            'Gestion des logos selon le BPEuro.ini
            gestionLogo()

            'Bpmon ajout skin additif
            Dim clsffichierIni As New FormSkin
            clsffichierIni.Dispose()

            ' Config.XML is expected beside the executable; when it is absent the configuration
            ' stays empty and profile lookups return "".
            GConfigXMLSe.FichierConfig = Path.Combine(My.Application.Info.DirectoryPath, "Config.XML")

            If File.Exists(GConfigXMLSe.FichierConfig) Then
                ' When the decrypted PARTAGE_CONFIG is "oui", the configuration named by
                ' CONFIG_PATH must exist and deserialize, otherwise startup stops with an
                ' exception.
                If GConfigXMLSe.Deserialize(Nothing, True) Then
                    If IsNothing(GConfigXMLSe.PARTAGE_CONFIG) = False AndAlso _
                        IsNothing(GConfigXMLSe.CONFIG_PATH) = False AndAlso _
                        cryptage.DeCrypter(GConfigXMLSe.PARTAGE_CONFIG) = "oui" Then
                        Dim strLocalPath As String = GConfigXMLSe.CONFIG_PATH
                        If Not File.Exists(GConfigXMLSe.CONFIG_PATH) Then
                            Throw New System.Exception("Le fichier de configuration en réseau (" & GConfigXMLSe.CONFIG_PATH & ") n'a pas été trouvé.")
                        End If
                        If Not GConfigXMLSe.Deserialize(GConfigXMLSe.CONFIG_PATH, False) Then
                            Throw New System.Exception("Le fichier de configuration en réseau (" & GConfigXMLSe.CONFIG_PATH & ") n'est conforme au format attendu.")
                        End If
                        ' The path captured before loading is set on both TurboDLL's configuration
                        ' and GConfigXMLSe, and GConfigXMLSe is read again from it.
                        TurboDLL.GestionFichierXML.ConfigXMLSe.FichierConfig = strLocalPath
                        TurboDLL.LanceurGeneral.ChargementConfigXML(GProfil)
                        GConfigXMLSe.FichierConfig = strLocalPath
                        GConfigXMLSe.Deserialize(Nothing, True)
                    Else
                        ' Without sharing, TurboDLL is pointed at the same Config.XML and loads it
                        ' for the current profile.
                        TurboDLL.GestionFichierXML.ConfigXMLSe.FichierConfig = GConfigXMLSe.FichierConfig
                        TurboDLL.LanceurGeneral.ChargementConfigXML(GProfil)
                    End If
                End If
            End If

            RecupererNumeroSerie()

            TurboDLL.General.GeneralConstruireDictionnaire(Nothing)

            Dim intBoucle As Integer

            ' The first argument is the command; any later arguments are options.
            If CmdArgs.Length > 0 Then
                Dim Commande As String = CmdArgs(0)
                ' A non-empty Commande_Manuelle replaces the first argument as the command.
                If Commande_Manuelle <> "" Then
                    Commande = Commande_Manuelle
                End If
                Dim Variable As String = ""
                ' The arguments are joined with a trailing space each, only for the debug log
                ' line.
                For Each aa As String In CmdArgs
                    Variable = Variable & aa & " "
                Next
                'Modif 05/09/2006
                'voir liste des actions de la fenêtre formParametre
                'Ajout d'une troisieme action type mode de communication par defaut dans les lignes du parametrage
                Classes_Teletransmission_EBICS.Ecrit_Log_DEBUG(Variable)
                ' Options are parsed only when there is more than one argument; single-argument
                ' re-entries keep the current global flags and profile.
                If CmdArgs.Length > 1 Then
                    For intBoucle = 1 To CmdArgs.Length - 1
                        If CmdArgs(intBoucle) = "/auto+" Then
                            GMode_automatique = True
                        End If

                        ' "/profils+" is 9 characters, so "/profils+PROD" yields the profile name
                        ' "PROD".
                        If InStr(CmdArgs(intBoucle), "/profils+") <> 0 Then
                            GProfil = Mid(CmdArgs(intBoucle), 10)
                        End If

                        If CmdArgs(intBoucle) = "/autoclose+" Then
                            GMode_automatique_Close = True
                        End If

                        If CmdArgs(intBoucle) = "/reseau+" Then
                            Mode_Reseau = True
                        End If
                        If CmdArgs(intBoucle) = "/FromTss+" Then
                            GMode_Depuis_TSS = True
                        End If

                        ' Service mode implies both automatic flags, which suppresses most message
                        ' boxes elsewhere in this module.
                        If CmdArgs(intBoucle) = "/service" Then
                            GMode_Service = True
                            GMode_automatique = True
                            GMode_automatique_Close = True
                        End If

                    Next
                    'test GProfil = "" on le modifie en _DEFAULT_ (pour Nothing et à null)
                    If GProfil = "" Then GProfil = "_DEFAULT_"
                    ' The data folder is resolved again once the profile option has been applied.
                    GstrCheminAccesBases = RecupererCheminDonneesProfil(GProfil)
                End If

                ' Initialisation opens the bases and prepares the INI values that the branches
                ' below rely on.
                Initialisation(Commande)

                'Déclarations des variables
                Dim bln_Accueil_Droits_OPE_SEV2 As Boolean = False
                Dim bln_Accueil_Droits_TRA_SEV2 As Boolean = False
                Dim bln_Accueil_Droits_SCE_SEV2 As Boolean = False

                TurboDLL.Acceuil.recupAccueilXml(bln_Accueil_Droits_OPE_SEV2, bln_Accueil_Droits_TRA_SEV2, bln_Accueil_Droits_SCE_SEV2)

                '20101130 Ajout com /MOPE+
                If InStr(LCase(Commande), "/ope+") <> 0 Or _
                   InStr(LCase(Commande), "/sce+") <> 0 Or _
                   InStr(Commande, "/MOPE+") <> 0 Or _
                   InStr(LCase(Commande), "/ido+") <> 0 Then
                    ' Before the first communication, the parameter form is shown when MODE/TYPE
                    ' has never been set.
                    If LireFichierINI(IniFile, "MODE", "TYPE", "") = "" Then
                        Dim clsf As New FrmParametre
                        clsf.ShowDialog()
                    End If

                    'Modif 12/09/2006
                    'Lancement automatique du fichier SCE
                    If InStr(LCase(Commande), "/sce+") <> 0 And Not GMode_automatique Then
                        'modif 20101122 : on passe le profil courant au module formProgrammationScenario 
                        Dim strChemin As String = Mid(Commande, 6)
                        ' The value "-1" skips scheduling; any other value is passed to the form
                        ' and to the scheduler command line.
                        Dim strHeure As String = TestProgrammationScenario(strChemin)
                        If strHeure = "-1" Then

                        Else
                            'Modif 26/11/2014 : form de programmation du scenario avec heure fin
                            Dim frm As New FormProgrammationScenario(strHeure)
                            Select Case frm.ShowDialog()
                                Case vbOK


                                    ' The scheduler is started with the scenario path, the time
                                    ' and the current profile, then this program ends.
                                    Dim strCommande As String = System.Windows.Forms.Application.StartupPath & "\SchedulerScenario_v2.exe" & " /sce+" & strChemin & " /heure+" & strHeure
                                    If GProfil <> "" Then
                                        strCommande &= " /profils+" & GProfil
                                    End If
                                    Shell(strCommande, vbNormalFocus)
                                    Call FermetureProgramme()
                                Case Else
                                    'rien
                            End Select
                        End If
                    End If

                    ' For "/ope+C:\f.txt", Mid(...,6) gives "C:\f.txt" and Mid(...,2,3) gives
                    ' "ope"; for "/MOPE+" the second value is "MOP".
                    Call Initialisation_Relance(Mid(Commande, 6), Mid(Commande, 2, 3))
                    Dim response As DialogResult = DialogResult.Retry
                    ' The loop repeats the whole communication while the result form returns
                    ' Retry.
                    While response = Windows.Forms.DialogResult.Retry
                        FrmDialogCommunication = New FormDialogCommunication
                        ' In service mode or with GMode_Depuis_TSS, the communication runs without
                        ' its dialog, then the sequence and post-processing steps run in that
                        ' order before shutdown.
                        If ((GMode_Service = True) Or (GMode_Depuis_TSS = True)) Then

                            'dans ce mode, tout se passe en interne : 
                            'mise à jour de la base pour par éxample uen émission en attente de signature, en attente de réception

                            TurboDLL.General.AddEntreeRapport("Télétransmission en mode service", Nothing, False, False, False)
                            FrmDialogCommunication.Lancement_communication()
                            'mise à jour de la séquence
                            Communication.MajSequence()
                            'recupère l'ordre ID et le stocke dans table opération + les erreurs
                            Communication.TraitementPostCommunication()
                            TurboDLL.General.AddEntreeRapport("Fin Télétransmission en mode service", Nothing, False, False, False)
                            If Mode_Reseau Then
                                Deconnexionverrouillage()
                            End If
                            If GMode_Depuis_TSS Then
                                TurboDLL.General.PrintLog(True)
                            End If
                            ' This normally ends the process; the code after it runs only while a
                            ' certificate renewal keeps FermetureProgramme from exiting.
                            Call FermetureProgramme()
                        Else
                            FrmDialogCommunication.ShowDialog()
                            FrmDialogCommunication.Dispose()
                            'Le 17/07/2015 : #M2SB si la fenêtre AnalyseFichier est chargé, on l'affiche (le chargement peut durer un peu plus longtemps, 
                            'alors la fenêtre est encore vide ; pour ne pas bloquer l'actualisation dans la méthode DisplayFichiers_Motifs). 
                            If frmAnalyseFichier IsNot Nothing AndAlso frmAnalyseFichier.LstMessage.Items.Count > 0 Then
                                ' The analysis form is shown only when it was created and has at
                                ' least one message.
                                frmAnalyseFichier.ShowDialog()
                            End If
                        End If

                        'Nettoyage du dossier temp pour le compte de ce profil
                        If Communication.GMode_Communication_ETEBAC3 <> "INTERNET" Then
                            ' Outside "INTERNET" mode, files with the extension ".~~~" in the
                            ' startup "temp" folder are deleted; the folder is created if missing.
                            Dim tempDirectory As New DirectoryInfo(Path.Combine(Application.StartupPath, "temp"))
                            If Not tempDirectory.Exists Then tempDirectory.Create()
                            For Each fe As FileInfo In tempDirectory.GetFiles
                                If Path.GetExtension(fe.FullName) = ".~~~" Then
                                    fe.Delete()
                                End If
                            Next
                        End If


                        ' With GMode_Depuis_TSS no result form is shown and Abort ends the loop.
                        If GMode_Depuis_TSS = False Then
                            FrmResultat.ShowDialog()
                            response = FrmResultat.DialogResult
                        Else
                            response = DialogResult.Abort
                        End If
                    End While

                    'modif 11/08/2011
                    'génération d'erreur lors de la signature d'un fichier MOPE
                ElseIf InStr(LCase(Commande), "/param") <> 0 Then
                    ' Opens the parameter form and then falls through to the Finally, which ends
                    ' the program.
                    Dim clsf As New FrmParametre
                    clsf.ShowDialog()
                ElseIf InStr(LCase(Commande), "/detectionpkcs11") <> 0 Then
                    'Test certificat
                    Dim pathCreation As String = Application.StartupPath
                    ' "/pathcreation=D:\out" yields "D:\out"; without that argument the startup
                    ' folder is used.
                    For Each element As String In CmdArgs
                        If InStr(element, "/pathcreation=") > 0 Then
                            pathCreation = Right(element, element.Length - "/pathcreation=".Length)
                        End If
                    Next
                    Dim clsform As New FormDetectionCertificat(pathCreation)
                    clsform.ShowDialog()
                ElseIf InStr(LCase(Commande), "/ebi") <> 0 Then
                    ' Same extraction as the /ope+ branch, after trimming spaces around the
                    ' command.
                    Call Initialisation_Relance(Mid(Trim(Commande), 6), Mid(Trim(Commande), 2, 3))
                    FrmDialogCommunication = New FormDialogCommunication
                    FrmDialogCommunication.ShowDialog()
                    'Modif le 10072009
                    FrmDialogCommunication.Dispose()
                    '------------------
                    'Modif le 17/09/09
                ElseIf InStr(LCase(Commande), "/sign") <> 0 Then
                    ' "/pathfichier=C:\a.xml" yields "C:\a.xml"; the last matching argument wins.
                    Dim filesign As String = ""
                    For Each element As String In CmdArgs
                        If InStr(element, "/pathfichier=") > 0 Then
                            filesign = Right(element, element.Length - "/pathfichier=".Length)
                        End If
                    Next
                    Dim clsform As New FormSignature(filesign, GProfil)
                    clsform.ShowDialog()

                ElseIf InStr(LCase(Commande), "/msign") <> 0 Then
                    ' Marks the run as multi-signature; the list to sign is read from
                    ' Files_To_Sign.XML in the technical log folder.
                    GblnMultiSign = True
                    Dim PathFicherASigner As String = System.IO.Path.Combine(Communication.GDirectoryLogTechnique, "Files_To_Sign.XML")
                    If Not File.Exists(PathFicherASigner) Then Throw New System.Exception("Impossible de trouver la liste des fichier à signer (" & PathFicherASigner & ")")

                    Dim listeFichierSigner As New Communication.Liste_Fichier
                    ' The file content is deserialized into the list type that the selection form
                    ' works with.
                    listeFichierSigner = CType(DeserializeXMLToObject(File.ReadAllText(PathFicherASigner), GetType(Communication.Liste_Fichier)), Communication.Liste_Fichier)

                    Dim frm As New FrmSelectionFichierMOPE(listeFichierSigner, "Sélection des fichiers à signer")
                    ' Abort, No and Cancel stop the whole command; Exit Sub still runs the Finally
                    ' below, which ends the program.
                    Select Case frm.ShowDialog
                        Case DialogResult.Abort, DialogResult.No, DialogResult.Cancel
                            Exit Sub
                        Case DialogResult.OK
                            listeFichierSigner = frm.ListeSelectionFichier
                        Case Else
                            'rien
                    End Select


                    For Each element As Communication.Fichier In listeFichierSigner
                        ' The shared error text and the counter are reset before each file so one
                        ' file's errors are not carried into the next.
                        If Global_CLSTeletransmissionEBICS IsNot Nothing Then
                            Global_CLSTeletransmissionEBICS.Liste_Erreurs = ""
                            Global_CLSTeletransmissionEBICS.cr = 0
                        End If
                        Dim clsform As New FormSignature(element.Value, GProfil)
                        Select Case clsform.ShowDialog
                            ' Abort on any single file stops all remaining signatures.
                            Case DialogResult.Abort
                                Exit Sub
                            Case Else
                                'rien
                        End Select
                    Next

                    ' Sending is offered only when the profile has transmission rights, at least
                    ' one signed file is queued in GListeFichier_A_Envoyer_Apres_Signature and
                    ' semi-automatic integration is off.
                    If Communication.Verification_Droits_T(GProfil) AndAlso _
                            Not GListeFichier_A_Envoyer_Apres_Signature Is Nothing AndAlso _
                            GListeFichier_A_Envoyer_Apres_Signature.Count > 0 AndAlso _
                            TurboDLL.Releve.IsIntegrationPrevSemiAutoActivee() = False Then

                        ' When automatic transmission is enabled in AUTH_SEV2, the user is only
                        ' informed; nothing is sent from here.
                        If TurboDLL.TSS.IsSuiteActive() = True AndAlso TurboDLL.General.TransformeCBool(RecupererDonneeChamp(TurboDLL.AccesModules.ListeModule.ModuleTSS.BDD(), "AUTH_SEV2", "TRANSMISSION_AUTO", "", "")) = True Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("L'opération de signature de fichier s'est effectuée avec succès." & vbNewLine & vbNewLine & _
                                                     "Les fichiers seront transmis automatiquement d'ici quelques instants.", "Opération de signature du fichier", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Dim frmResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("L'opération de signature de fichier est terminée." & vbNewLine & vbNewLine & "Souhaitez-vous envoyer les fichiers signés ?", "Opération de signature des fichiers", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                            If frmResult = System.Windows.Forms.DialogResult.Yes Then

                                'Supprimer le fichier existant
                                Dim CheminLogBpeuroService As String = Communication.GDirectoryLogTechnique & "Scenario_Fichier.XML"
                                ' File.Delete raises no error when the file does not exist.
                                System.IO.File.Delete(CheminLogBpeuroService)

                                ' Path.Combine returns its second argument unchanged when it is
                                ' rooted, so with an absolute log folder this writes the file that
                                ' was just deleted.
                                SerializeObjectToFileXML(Path.Combine(Communication.GDirectoryLogTechnique, CheminLogBpeuroService), GListeFichier_A_Envoyer_Apres_Signature, GetType(Communication.Liste_Fichier), True)

                                'Faire un mode MOPE+, pour lancer la transmission de MOPE+, pour qu'il fasse l'envoi de la liste de fichier GListeFichier_A_Envoyer_Apres_Signature
                                Dim argsMOPE(1) As String
                                argsMOPE(0) = "/MOPE+"
                                argsMOPE(1) = "/profils+" & GProfil
                                ' Re-entering Main as a /MOPE+ command sends the queued files
                                ' under the same gintIDEXE.
                                Call Main(argsMOPE)
                            End If
                        End If
                    End If
                    'Fin modif 11/08/2011
                    'modif 17/08/2016 - ajout SEPAmail en automatique
                ElseIf InStr(LCase(Commande), "/sepamail_retour") <> 0 Then

                    ' Forces automatic, auto-close and SEPAmail modes, generates the operation
                    ' list, then reuses the /MOPE+ flow by re-entering Main.
                    GMode_automatique = True
                    GMode_automatique_Close = True
                    GMode_SEPAmail = True
                    Crypto.GenerationListeOperationSEPAmail()
                    Dim argsMOPE(1) As String
                    argsMOPE(0) = "/MOPE+"
                    argsMOPE(1) = "/profils+" & GProfil
                    Call Main(argsMOPE)

                ElseIf InStr(LCase(Commande), "/renewcert+") <> 0 Then
                    'modif le 19/09/2013
                    Dim infosArguments As String() = CmdArgs(1).Split(";")
                    ' The second argument is a ";"-separated list of key=value parts, e.g.
                    ' "a=X;b=Y;c=Z" gives X, Y and Z in order; fewer than three parts is refused.
                    If CmdArgs(1) Is Nothing OrElse infosArguments.Length < 3 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("L'opération de renouvellement du triplet de certificats a échoué: argument inexistant.", "Opération de renouvellement du triplet de certificats", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        ' Each value is the text after the first "=" of its part.
                        Dim certificate As String = infosArguments(0).Split("=")(1)
                        Dim fileToRenew As String = infosArguments(1).Split("=")(1)
                        Dim password As String = infosArguments(2).Split("=")(1)
                        ' The renewal file must exist; otherwise only a message is shown and the
                        ' program ends through the Finally.
                        If Not File.Exists(fileToRenew) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("L'opération de renouvellement du triplet de certificats a échoué. File '" & fileToRenew & "' n'existe pas.", "Opération de renouvellement du triplet de certificats", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            'Modif le 16/10/2015 : Indique le fonctionnement du renouvellement automatique des certificats.
                            isRenouvellementAutoHCS = True
                            'Modif le 13/05/2016 - #M2SB RI 19537 : Affectation du mot de passe chiffré
                            gstrPasswordAuto = password
                            'Fin 
                            Using read As IO.StreamReader = New IO.StreamReader(fileToRenew)
                                ' The flag makes every inner FermetureProgramme return without
                                ' exiting, so each line can run as its own command.
                                glbIsRenouvellementCertificatsEnCours = True
                                Dim line As String = read.ReadLine()
                                While Not line Is Nothing
                                    ' Each line of the file is run as a single-argument command,
                                    ' so no options are parsed and the current profile is kept.
                                    Main(New String() {line})
                                    line = read.ReadLine()
                                End While
                                read.Close()
                                ' The flag is lowered before leaving the Using block so the
                                ' FermetureProgramme below really ends the process.
                                glbIsRenouvellementCertificatsEnCours = False
                            End Using
                            isRenouvellementAutoHCS = False
                            ' The renewal file is consumed: deleted once all its lines have run.
                            System.IO.File.Delete(fileToRenew)
                            FermetureProgramme()

                        End If
                    End If


                    '20150403
                ElseIf InStr(LCase(Commande), "/renewcerthard+") <> 0 Then

                    ' The hardware variant needs only two parts, certificate and file; no password
                    ' is taken.
                    Dim infosArguments As String() = CmdArgs(1).Split(";")

                    If CmdArgs(1) Is Nothing OrElse infosArguments.Length < 2 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("L'opération de renouvellement du triplet de certificats a échoué: argument inexistant.", "Opération de renouvellement du triplet de certificats", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        Dim certificate As String = infosArguments(0).Split("=")(1)
                        Dim fileToRenew As String = infosArguments(1).Split("=")(1)

                        If Not File.Exists(fileToRenew) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("L'opération de renouvellement du triplet de certificats a échoué. File '" & fileToRenew & "' n'existe pas.", "Opération de renouvellement du triplet de certificats", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            ' Counts the processed lines; the count is not used afterwards.
                            Dim numLine As Integer = 0
                            Using read As IO.StreamReader = New IO.StreamReader(fileToRenew)
                                glbIsRenouvellementCertificatsEnCours = True
                                Dim line As String = read.ReadLine()
                                While Not line Is Nothing
                                    ' Same per-line re-entry as the /renewcert+ branch, protected
                                    ' by the same flag.
                                    Main(New String() {line})


                                    numLine += 1
                                    line = read.ReadLine()
                                End While
                                read.Close()
                                glbIsRenouvellementCertificatsEnCours = False
                            End Using

                            System.IO.File.Delete(fileToRenew)
                            FermetureProgramme()
                        End If

                    End If   '20150403
                Else
                    ' A command that matches no branch ends the program through the Finally after
                    ' this message.
                    DevExpress.XtraEditors.XtraMessageBox.Show("Pas de paramètres de commande reconnus", "Télétransmission")
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Pas de paramètres de commande indiqués", "Télétransmission")
            End If

        Catch ex As System.Exception
            Dim strDetail As String
            ' The log entry starts with the current time followed directly by the message, source
            ' and stack trace.
            strDetail = Now() & ex.Message & vbCrLf & _
                        ex.Source & vbCrLf & _
                        ex.StackTrace

            Ecrit_Log_Exception(strDetail)

            Try
                DevExpress.XtraEditors.XtraMessageBox.Show("Logiciel de communication Bancaire :" & vbCrLf & ex.Message, "Télétransmission")
            Catch

            End Try

        Finally
            Try

                ' Every path through Main, including errors and Exit Sub, ends here; normally
                ' FermetureProgramme terminates the process.
                Call FermetureProgramme()
                'Ajout 30/01/2018
                If Mode_Reseau Then
                    ' Reached only when FermetureProgramme returned early during a renewal.
                    Deconnexionverrouillage()
                    'Fin Ajout 30/01/2018
                End If
            Catch ex As System.Exception
                Dim strDetail As String
                strDetail = "Erreur lors de la fermeture de Turbo_Teletransmission : " & ex.Message
                Ecrit_Log_Exception(strDetail)
            End Try
        End Try

    End Sub
    ''' <summary>
    ''' Prepares a run: clears this execution's RELANCE rows, opens the bases, sets habilitations,
    ''' fills INI defaults and does the daily sequence reset.
    ''' </summary>
    Public Sub Initialisation(ByVal Commande As String)
        ' Certificate detection needs none of the preparation below.
        If InStr(Commande, "/detectionpkcs11") <> 0 Then
            Exit Sub
        End If
        Try

            '----------------------------------------------
            'Le 13/03/2014 : #ANO0014594 Enlever l'exécution de la purge de la table Opération dans le cas de la signature par l'utilisateur (Commande Sign, MSign)
            If Not Commande.ToLower.Contains("/sign") AndAlso Not Commande.ToLower.Contains("/msign") Then 'Le 15/01/2014 : #ANO 0014549 supprimer la purge si le parapheur est lancé avec l'option /sign = /pathFichier...  

                ' Both "/sign" and "/msign" are tested because "/msign" does not contain "/sign";
                ' signing runs skip the purge, and with it the OLE DB opening below.
                Dim strRequete As String = "DELETE FROM RELANCE WHERE IDEXE=" & gintIDEXE & ";"

                'Si on utilise une base SQL Server, on réalise la requete paramétrée
                If BDD.glstBddSql IsNot Nothing AndAlso BDD.glstBddSql.Contains(BDD.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then

                    ' A missing SQL Server Trans database ends the program before the delete is
                    ' tried.
                    If Not BDD.TestPresenceBaseDeDonneeSQL(ListeModule.ModuleTransmission.BDD, -1) Then

                        FermetureProgramme()
                    End If

                    BDD.ExecuterRequete(strRequete, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
                Else
                    ' Only a failure to open the Trans base is fatal; Log and Société failures
                    ' just show a message.
                    If Not OuvertureBases() Then
                        FermetureProgramme()
                    End If
                    ' ouverture de toutes les bases
                    OuvertureBasesLog()
                    ' The Société base is opened after the Log base; both return values are
                    ' ignored.
                    OuvertureBasesSociete()

                    ExecuterRequete(strRequete, "")
                End If

            End If
            '---------------------------------------------
            BDD.gstrCheminDonnees = GstrCheminAccesBases
            'modif 08/11/2012 : on met à jour le nom de l'utilisateur profil en cours dans ce module
            TurboDLL.General.gstrNomUtilisateurProfilEnCours = GProfil

            ' Habilitations are checked against the serial number from Config.XML.
            TurboDLL.AccesModules.AccesModule.NumeroSerie.Parapheur = ControleHabilitation.Controle_Habilitation(GConfigXMLSe.NUM_SERIE, ControleHabilitation.Index_Parapheur)
            TurboDLL.AccesModules.AccesModule.NumeroSerie.Smartphone = ControleHabilitation.Controle_Habilitation(GConfigXMLSe.NUM_SERIE, ControleHabilitation.index_Smartphone)

            ' Dir returns "" when the file is missing, and the program ends.
            If Dir(IniFile) = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Le fichier de configuration BP_ETEW.INI n'a pas été trouvé." & vbCrLf & "Le programme va se terminer.", "Télétransmission")
                FermetureProgramme()
            End If

            ' When Temporisation is missing, the Mode section receives its defaults once; later
            ' runs find the key and leave it alone.
            Dim strTempo As String = LireFichierINI(IniFile, "Mode", "Temporisation", "")
            If strTempo = "" Then
                EcrireFichierINI(IniFile, "Mode", "AdresseTPCModePaquet", "1970904560110")
                EcrireFichierINI(IniFile, "Mode", "AdresseTPCModeTempo", "")
                EcrireFichierINI(IniFile, "Mode", "Temporisation", "10")

            End If

            ' The key and log folders under the startup folder are created when missing.
            If Not System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\key\") Then
                'Modif 14/06/2016 : sur les OS XP, cela souleve une exception (null pour nom de repertoire)
                System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\key\")
            End If
            If Not System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\log\") Then
                System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\log\")
            End If

            ' test de la taille du fichier de logs technique, supp si plus de 2Mo

            Dim fic As IO.FileInfo = New IO.FileInfo(System.IO.Path.Combine(LireFichierINI(IniFile, "LOG", "PATH_LOG_COMMUNICATION", ""), "trace_Turbo_Teletransmission.txt"))
            ' The trace file is deleted once it exceeds 2,000,000 bytes, so it starts again from
            ' empty.
            If fic.Exists AndAlso fic.Length > 2000000 Then
                fic.Delete()
            End If

            'test de la presence du fichier CR , si present, cela signifie que le dernier compte-rendu a été imprimé.
            'on supprime le fichier, on pourra ainsi regénérer le cr en mode remote print( a partir de TSS, ou par exemple en automatique)
            If File.Exists(System.Windows.Forms.Application.StartupPath & "\log\cr.txt") Then
                ' Per the comment above, removing cr.txt allows the report to be generated again.
                File.Delete(System.Windows.Forms.Application.StartupPath & "\log\cr.txt")
            End If

            ' Days are compared as dd/MM/yyyy text; the first run of a new day records the day and
            ' resets the sequence.
            Dim strDateJour = Format(Now(), "dd/MM/yyyy")
            Dim strDateDernièreOuverture As String = LireFichierINI(IniFile, "General", "Date_derniere_ouverture", "")
            If strDateDernièreOuverture <> strDateJour Then
                'Remise a zero de la séquence Fichier
                EcrireFichierINI(IniFile, "General", "Date_derniere_ouverture", strDateJour)
                'mise à jour de la sequence de fichier


                Dim strRequete As String
                ' Every Operation row gets SEQUENCE '0', with no condition.
                strRequete = "UPDATE Operation SET SEQUENCE = '0'"


                If BDD.glstBddSql IsNot Nothing AndAlso BDD.glstBddSql.Contains(BDD.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
                    BDD.ExecuterRequete(strRequete, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
                Else
                    ExecuterRequete(strRequete)
                End If


            End If

            ' PATH_ORDER_ID defaults to OrderId.txt in the startup folder when not set.
            If LireFichierINI(IniFile, "EBICS", "PATH_ORDER_ID", "") = "" Then
                EcrireFichierINI(IniFile, "EBICS", "PATH_ORDER_ID", System.Windows.Forms.Application.StartupPath & "\OrderId.txt")
            End If

        Catch ex As System.Exception
            ' Any initialisation error is logged, shown outside automatic mode, and ends the
            ' program.
            Dim strMessage1 As String = "Erreur lors de l'initialisation : " & ex.Message
            Ecrit_Log_Exception(strMessage1)
            If Not GMode_automatique Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Erreur lors de l'initialisation : " & ex.Message, "Télétransmission")
            End If
            Call FermetureProgramme()

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites Chaine from the 1-based position Debut with Variable, padding with spaces when
    ''' too short. Example: ("ABCDE", 3, "xy") gives "ABxyE".
    ''' </summary>
    Public Function Inserer(ByVal Chaine As String, ByVal Debut As Integer, ByVal Variable As String) As String
        Dim I As Integer
        ' Padding example: ("AB", 4, "xy") adds four spaces to make "AB    ", and the result is
        ' "AB xy ".
        If Len(Chaine) < Debut + Len(Variable) - 1 Then
            For I = 0 To Debut + Len(Variable) - Len(Chaine) - 1
                Chaine = Chaine & " "
            Next
        End If
        ' Left keeps the characters before Debut, Variable is placed, and Right keeps whatever
        ' follows the overwritten span.
        Inserer = Left(Chaine, Debut - 1) & Variable & Right(Chaine, Len(Chaine) - (Debut + Len(Variable) - 1))
    End Function
    ''' <summary>
    ''' The reader and page number live on the instance across PrintPage calls. Both are reset at
    ''' the start of each print run, so a print after a preview starts again from the first line.
    ''' </summary>
    Public Class Impression
        ''' <summary>
        ''' Opened by Imprime and read line by line by pd_PrintPage across pages.
        ''' </summary>
        Private streamToPrint As IO.StreamReader
        Private printFont As New Font("Arial", 10)
        Private NumeroPage As Integer = 1
        ''' <summary>
        ''' Prints, or previews, the text file at mypath, optionally after a print dialog; a dialog
        ''' cancel stops without printing.
        ''' </summary>
        Public Sub Imprime(ByVal mypath As String, ByVal dialog As Boolean, ByVal preview As Boolean)
            Try
                ' Encoding.Default reads the file with the system ANSI code page.
                streamToPrint = New IO.StreamReader(mypath, System.Text.Encoding.Default())
                Try
                    ' Set the print font.
                    printFont = New Font("Arial", 10)

                    ' Create the printdocument.
                    Dim pd As New System.Drawing.Printing.PrintDocument()

                    ' Print the document. 
                    AddHandler pd.BeginPrint, AddressOf pd_BeginPrint
                    ' pd_PrintPage pulls lines from streamToPrint until the file runs out.
                    AddHandler pd.PrintPage, AddressOf pd_PrintPage
                    If dialog Then
                        Dim PrintDialog1 As New PrintDialog
                        PrintDialog1.Document = pd
                        ' Exit Sub here still runs the inner Finally, so the reader is closed on
                        ' cancel.
                        If PrintDialog1.ShowDialog() <> DialogResult.OK Then
                            Exit Sub
                        End If
                    End If
                    ' Preview and printing are exclusive: a preview run never calls Print.
                    If preview Then
                        Dim ppd As New PrintPreviewDialog
                        ppd.Document = pd
                        ppd.ShowDialog()
                    Else
                        pd.Print()
                    End If

                Finally
                    ' The reader is closed after the preview or print has finished, since both run
                    ' synchronously inside this Try.
                    streamToPrint.Close()
                End Try
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Télétransmission")
            End Try


        End Sub

        Private Sub pd_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
            ' StreamReader reads ahead into its own buffer, so after seeking the base stream the
            ' buffered text must be discarded or old lines would be printed first.
            streamToPrint.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            streamToPrint.DiscardBufferedData()
            NumeroPage = 1
        End Sub

        ''' <summary>
        ''' Draws one page: a footer line at the top edge, a boxed title, then as many file lines as
        ''' fit, and says whether more pages follow.
        ''' </summary>
        Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

            ' Draw the page number.
            Dim linesPerPage As Single = 0
            Dim yPos As Single = 0
            Dim count As Integer = 0
            Dim leftMargin As Single = ev.MarginBounds.Left
            ' Lines per page = (margin height − 25) / font line height; e.g. 900 and 16 give
            ' 54.6875, so the loop prints lines while count is 0 to 54, i.e. 55 lines.
            Dim topMargin As Single = ev.MarginBounds.Top
            Dim line As String = Nothing

            ' Calculate the number of lines per page.
            linesPerPage = (ev.MarginBounds.Height - 25) / printFont.GetHeight(ev.Graphics)

            'Print the header 
            Dim format As New System.Drawing.StringFormat()

            Dim brush As New SolidBrush(Color.Black)
            Dim font As New Font("Arial", 8)

            ' Drawn at yPos 0, the top edge of the page above the margin, with the current page
            ' number.
            Dim footer As String = "Edité le " & Now.ToShortDateString & " à " & Now.ToShortTimeString & " - Suite Entreprise - Page " & NumeroPage
            ev.Graphics.DrawString(footer, font, brush, leftMargin, yPos, format)


            ' The title shows the date and time stored in HeureTeletranmission.
            Dim cr As String = TurboDLL.General.Traduire("Compte rendu de la télétransmission effectuée le") & " " & HeureTeletranmission.ToShortDateString & " à " & HeureTeletranmission.ToShortTimeString

            font = New Font("Arial", 12)

            Dim rectF As New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, 25)

            Dim myPen As New Pen(Color.Black)
            ' The 25-unit box at the top margin matches the height subtracted when computing lines
            ' per page.
            ev.Graphics.DrawRectangle(myPen, ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, 25)

            ev.Graphics.DrawString(cr, font, brush, rectF)

            ' Print each line of the file.
            While count < linesPerPage
                ' A Nothing line means the file is exhausted and the loop stops early.
                line = streamToPrint.ReadLine()
                If line Is Nothing Then
                    Exit While
                End If
                ' Lines start three line heights below the top margin to clear the title box, e.g.
                ' the first line sits at topMargin + 3 × line height.
                yPos = topMargin + (count + 3) * printFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(line, printFont, System.Drawing.Brushes.Black, leftMargin, yPos, New StringFormat)
                count += 1
            End While

            ' If more lines exist, print another page.
            If Not (line Is Nothing) Then
                ' Another page is requested whenever the last read returned a line.
                NumeroPage += 1
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
            End If
        End Sub
    End Class
End Module
