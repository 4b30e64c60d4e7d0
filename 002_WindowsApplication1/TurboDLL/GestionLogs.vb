Imports System.Data.SqlClient
Imports System.IO

Namespace Global.TurboDLL

    ''' <summary>
    ''' Journaux de la suite : les exceptions vont dans le dossier des logs techniques du
    ''' programme (log_exception_aaaaMMjj.txt), les actions dans la table LOG de la base des logs.
    ''' </summary>
    Public Module GestionLogs

        ''' <summary>
        ''' InsertLog stores these values as integers in CODE_ACTION, so each number must stay
        ''' stable. Their names appear in the journal text through ToString.
        ''' </summary>
        Public Enum CodeActionLog
            LogDebug = 0
            LogTeletransmissionEnvoi = 1
            LogTeletransmissionReception = 2
            SignatureDeFichier = 3
            Action_AccepteErreur = 4
            Action_Visualisation = 5
        End Enum

        ''' <summary>
        ''' These values are stored as integers in TYPE_ELEMENT by InsertLog.
        ''' </summary>
        Public Enum TypeElementLog
            Aucun = 0
            LogTeletransmissionFichier = 1
            TypeElementFichier = 2
            TypeElementFluxTSS = 3
            FluxTE = 4
        End Enum

        ''' <summary>
        ''' A single lock serializes appends from the threads of this process to the daily file.
        ''' </summary>
        Private ReadOnly objVerrou As New Object

        ''' <summary>Dossier des logs techniques du programme ([LOG] PATH_LOG_TECHNIQUE), sinon log\ à côté du programme.</summary>
        Friend Function DossierLogs() As String
            ' When no technical-log folder is configured, a "log" folder next to the program is
            ' used. CreateDirectory does nothing if the folder already exists.
            Dim strDossier As String = Global.WindowsApplication1.Communication.GDirectoryLogTechnique
            If String.IsNullOrEmpty(strDossier) Then strDossier = Path.Combine(Application.StartupPath, "log")
            strDossier = GestionDesFichiersIni.CheminReel(strDossier)
            Directory.CreateDirectory(strDossier)
            Return strDossier
        End Function

        Public Function CheminLogException() As String
            ' There is one file per day, named when each message is written. Messages on either
            ' side of midnight go to two files, following the yyyyMMdd pattern.
            Return Path.Combine(DossierLogs(), "log_exception_" & Now.ToString("yyyyMMdd") & ".txt")
        End Function

        ''' <summary>Ajoute le message, horodaté, au journal des exceptions ; une écriture impossible est ignorée.</summary>
        Public Sub Ecrit_Log_Exception(ByVal strMessage As String)
            ' Any failure, including a folder that cannot be created (since DossierLogs is called
            ' inside), is swallowed, so logging never throws to the caller.
            Try
                SyncLock objVerrou
                    File.AppendAllText(CheminLogException(), Now.ToString("dd/MM/yyyy HH:mm:ss") & " - " & strMessage & Environment.NewLine)
                End SyncLock
            Catch
            End Try
        End Sub

        Public Class GestionLog

            ''' <summary>
            ''' Trace une action (envoi, réception, signature, validation...) dans la table LOG de la
            ''' base des logs ; avec blnEcrireFichier, aussi dans le journal des exceptions.
            ''' </summary>
            Public Shared Sub InsertLog(ByVal strModule As String, ByVal intCodeAction As CodeActionLog, ByVal intTypeElement As TypeElementLog,
                                        ByVal strElement As String, ByVal blnSucces As Boolean, ByVal strLibelle As String, ByVal blnEnregistrer As Boolean,
                                        ByVal strValeur As String, ByVal strUtilisateur As String, ByVal strDetail As String, ByVal blnEcrireFichier As Boolean,
                                        ByVal objTransaction As Object, ByVal strDetailAction As String)
                ' The label and detail are joined with " - " only when both are non-empty.
                ' ("Envoi", "OK") gives "Envoi - OK" and ("Envoi", Nothing) gives "Envoi". This
                ' text goes to LIBELLE, while DETAIL holds strDetail on its own.
                Dim strTexte As String = If(strLibelle, "") & If(String.IsNullOrEmpty(strLibelle) OrElse String.IsNullOrEmpty(strDetail), "", " - ") & If(strDetail, "")
                If String.IsNullOrEmpty(strUtilisateur) Then strUtilisateur = General.gstrNomUtilisateurProfilEnCours
                ' The journal line is written before blnEnregistrer is checked, so it is written
                ' even when no database row is inserted.
                If blnEcrireFichier Then Ecrit_Log_Exception(strModule & " " & intCodeAction.ToString() & " " & If(strElement, "") & " : " & strTexte)
                If Not blnEnregistrer Then Exit Sub
                Dim tabNoms() As String = {"DATE_LOG", "MODULE", "CODE_ACTION", "TYPE_ELEMENT", "ELEMENT", "SUCCES", "LIBELLE", "VALEUR", "UTILISATEUR", "DETAIL", "DETAIL_ACTION"}
                ' These values must follow tabNoms one for one. A success is stored as 1 and a
                ' failure as 0.
                Dim tabValeurs() As Object = {Now, strModule, CInt(intCodeAction), CInt(intTypeElement), strElement, If(blnSucces, 1, 0),
                                              strTexte, strValeur, strUtilisateur, strDetail, strDetailAction}
                Dim lstParametres As New List(Of SqlParameter)
                For i As Integer = 0 To tabNoms.Length - 1
                    ' A Nothing value becomes DBNull, so its column receives NULL.
                    lstParametres.Add(New SqlParameter("@" & tabNoms(i), If(tabValeurs(i), DBNull.Value)))
                Next
                ' The column list and the parameter names come from the same array, giving "INSERT
                ' INTO LOG (DATE_LOG, MODULE, …) VALUES (@DATE_LOG, @MODULE, …)". A result of -1
                ' is treated as a failure and noted in the file journal.
                If BaseDeDonnees.ExecuterRequete("INSERT INTO LOG (" & String.Join(", ", tabNoms) & ") VALUES (@" & String.Join(", @", tabNoms) & ")",
                                                 Global.WindowsApplication1.General.ListeBDD.LOG, False, objTransaction, False, -1, lstParametres) = -1 Then
                    Ecrit_Log_Exception("InsertLog " & strModule & " : échec de l'écriture en base - " & strTexte)
                End If
            End Sub

        End Class

    End Module

End Namespace
