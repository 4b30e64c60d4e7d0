' Reports on and finishes each file transfer after a communication run. For every entry of
' GTableau_Operations it looks up the matching RELANCE row for the current IDEXE and turns the
' stored result into report lines, journal lines and an application log entry. Ecrit_Journal is
' the shared sink: it collects text in GDetailAction, which the loop clears for each operation and
' passes to GestionLog.InsertLog as the full detail, and it also appends to a daily file unless
' only a file preview is running. Successful sends are recorded for flow tracking and passed to
' TraitementFichierApresEnvoi, successful receptions may be rewritten and then copied or handed to
' a script as the INI file says, and failed receptions are deleted.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports TurboDLL
Imports System.Data.SqlClient

Partial Public Module Communication

    ''' <summary>
    ''' Every message is appended to GDetailAction, even in preview mode, so the per-operation
    ''' detail given to InsertLog holds all journal lines written since the last reset. Msg is only
    ''' read, never changed, although it is passed ByRef.
    ''' </summary>
    Sub Ecrit_Journal(ByRef Msg As String, Optional ByVal blnPrioritaire As Boolean = False)
        GDetailAction += Msg & vbCrLf

        ' The file is opened in append mode and closed on every call, so each line is on disk at
        ' once. The file name comes from the current day as yyyyMMdd.log, so one file holds all
        ' entries of a day, written as UTF-16.
        If Not gblnApercuFichierOnly Then
            If Not IO.Directory.Exists(GPathLogCommunication) Then IO.Directory.CreateDirectory(GPathLogCommunication)
            Dim CheminLog As String
            CheminLog = IO.Path.Combine(GPathLogCommunication, VB.Format(Now, "yyyyMMdd") & ".log")
            Dim ID_File As New IO.StreamWriter(CheminLog, True, System.Text.Encoding.Unicode)
            ID_File.Write(CStr(Now) & " " & Msg & vbCrLf)
            ID_File.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads each operation's outcome from the RELANCE table rather than from GTableau_Operations
    ''' itself; only the Fichier field of each entry is used, as the lookup key.
    ''' </summary>
    Public Sub TraitementPostCommunication()

        Try

            ' A GTableau_Operations that is Nothing throws on Length here and is caught by the
            ' outer Catch, which logs it and processes nothing.
            For i As Integer = 0 To GTableau_Operations.Length - 1

                Try
                    Dim strMessageFTP As String
                    strMessageFTP = ""

                    ' Clearing the shared buffer here makes the GDetailAction passed to InsertLog
                    ' hold only the current operation's journal lines.
                    GDetailAction = ""

                    Dim SQLRelance As String
                    ' Single quotes in the file name are doubled so that a name such as
                    ' l'export.txt stays inside the SQL string literal.
                    SQLRelance = "SELECT * FROM RELANCE WHERE NOM_FICHIER ='" & GTableau_Operations(i).Fichier.Replace("'", "''") & "' AND IDEXE=" & General.gintIDEXE & ";"
                    Dim TableRELANCE As DataTable
                    TableRELANCE = BaseDeDonnees.RecupererDonneesBase(SQLRelance, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule(), True, Nothing, -1, Nothing, Nothing)
                    ' With no row the operation only gets an exception-log message: no report, no
                    ' journal entry, no file handling and no Temp cleanup happen for it.
                    If (TableRELANCE.Rows.Count = 0) Then
                        Dim msg As String = "Traitement Postcommunication : La table relance a été purgée."
                        Ecrit_Log_Exception(msg)
                    ElseIf TableRELANCE.Rows.Count > 0 Then
                        ' Only the first matching row is used. Under Option Strict Off these
                        ' columns are converted to String implicitly, so a DBNull in any of them
                        ' throws, and the per-operation Catch logs that operation and moves on.
                        Dim strServeur As String = TableRELANCE.Rows(0).Item("Nom_serveur")
                        Dim strNomOperation As String = TableRELANCE.Rows(0).Item("Nom_Operation")
                        Dim strSens As String = TableRELANCE.Rows(0).Item("Sens_transfert")
                        Dim strTaille As String = TableRELANCE.Rows(0).Item("Taille")
                        Dim strFichier As String = TableRELANCE.Rows(0).Item("Nom_Fichier")
                        Dim strOK As String = TableRELANCE.Rows(0).Item("OK")
                        Dim typeServeur As String = ""
                        Dim strFileFormat As String = TurboDLL.General.TransformeCStr(TableRELANCE.Rows(0)("FILE_FORMAT"), False, True)
                        Dim strHostId As String = TurboDLL.General.TransformeCStr(TableRELANCE.Rows(0)("HOSTID"), False, True)
                        Dim msg As String

                        If Not IsDBNull(TableRELANCE.Rows(0).Item("TYPE_SERVEUR")) Then
                            typeServeur = TableRELANCE.Rows(0).Item("TYPE_SERVEUR")
                        End If

                        msg = ""
                        ' Each fact is written both to the report through Ecrit_CR and to the
                        ' journal through Ecrit_Journal. Direction and result are only reported,
                        ' not journalled, in this block.
                        Ecrit_CR(msg)
                        msg = TurboDLL.General.Traduire("Nom du serveur : ") & strServeur
                        Ecrit_CR(msg)
                        msg = TurboDLL.General.Traduire("Nom de l'opération : ") & strNomOperation
                        Ecrit_CR(msg)

                        ' Any value other than "A" is shown as RETOUR and takes the reception
                        ' branch below. The file handling after that branch checks "R" explicitly,
                        ' so a row with another value gets reception messages and logging but no
                        ' rewrite, copy, script or deletion.
                        If strSens = "A" Then
                            msg = TurboDLL.General.Traduire("Sens de l'opération : ALLER")
                            Ecrit_CR(msg)
                        Else
                            msg = TurboDLL.General.Traduire("Sens de l'opération : RETOUR")
                            Ecrit_CR(msg)
                        End If
                        msg = TurboDLL.General.Traduire("Nom du fichier : ") & strFichier
                        Ecrit_CR(msg)
                        msg = TurboDLL.General.Traduire("Résultat de la télétransmission : ") & strOK
                        Ecrit_CR(msg)
                        msg = ""
                        Ecrit_Journal(msg)
                        msg = TurboDLL.General.Traduire("Nom du serveur : ") & strServeur
                        Ecrit_Journal(msg)
                        msg = TurboDLL.General.Traduire("Nom de l'opération : ") & strNomOperation
                        Ecrit_Journal(msg)

                        Dim OrderId As String = Nothing

                        ' EBICS details are reported only for sends whose OrderId column is not
                        ' null; otherwise OrderId stays Nothing and is passed on as such to
                        ' AjoutSuiviFlux.
                        If strSens = "A" Then
                            If Not IsDBNull(TableRELANCE.Rows(0).Item("OrderId")) Then
                                msg = TurboDLL.General.Traduire("Détail de l'opération EBICS")
                                Ecrit_Journal(msg)
                                msg = TurboDLL.General.Traduire("Détail de l'opération EBICS")
                                Ecrit_CR(msg)

                                If Not IsDBNull(TableRELANCE.Rows(0).Item("PARAMETERS_EBICS")) Then
                                    ' PARAMETERS_EBICS holds entries separated by "#", each
                                    ' written as name;value. For "test;true#other;x" the first
                                    ' entry matches, case-insensitively on both parts, and adds
                                    ' the TEST-mode suffix to strMessageFTP as well as the two
                                    ' outputs.
                                    Dim strData() = Split(TableRELANCE.Rows(0).Item("PARAMETERS_EBICS"), "#")
                                    For Each ligne As String In strData
                                        If ligne <> "" Then
                                            Dim Param As New Parameter
                                            Param.Name = Split(ligne, ";")(0)
                                            Param.Value.Value = Split(ligne, ";")(1)
                                            If Param.Name.ToLower = "test" Then
                                                If Param.Value.Value.ToLower = "true" Then
                                                    strMessageFTP += TurboDLL.General.Traduire(" - Fichier émis en mode TEST")
                                                    msg = TurboDLL.General.Traduire(" - Fichier émis en mode TEST")
                                                    Ecrit_Journal(msg)
                                                    msg = TurboDLL.General.Traduire(" - Fichier émis en mode TEST")
                                                    Ecrit_CR(msg)
                                                End If
                                            End If
                                        End If
                                    Next
                                End If

                                If Not IsDBNull(TableRELANCE.Rows(0).Item("DATA_COMPL")) Then
                                    ' Only this exact DATA_COMPL value counts as a joint signature
                                    ' and adds its suffix to strMessageFTP; any other value, and
                                    ' null (see the Else below), is reported as transport mode.
                                    If TableRELANCE.Rows(0).Item("DATA_COMPL") = "#OZHNN" Then 'Signature Jointe
                                        msg = TurboDLL.General.Traduire(" - Fichier envoyé avec une signature jointe (pas de confirmation post-télétransmission requise)")
                                        Ecrit_Journal(msg)
                                        msg = TurboDLL.General.Traduire(" - Fichier envoyé avec une signature jointe (pas de confirmation post-télétransmission requise)")
                                        Ecrit_CR(msg)
                                        strMessageFTP += TurboDLL.General.Traduire(" - avec signature jointe")
                                    Else
                                        msg = TurboDLL.General.Traduire(" - Fichier envoyé en mode Transport (confirmation post-télétransmission requise)")
                                        Ecrit_Journal(msg)
                                        msg = TurboDLL.General.Traduire(" - Fichier envoyé en mode Transport (confirmation post-télétransmission requise)")
                                        Ecrit_CR(msg)
                                    End If
                                Else
                                    msg = TurboDLL.General.Traduire(" - Fichier envoyé en mode Transport (confirmation post-télétransmission requise)")
                                    Ecrit_Journal(msg)
                                    msg = TurboDLL.General.Traduire(" - Fichier envoyé en mode Transport (confirmation post-télétransmission requise)")
                                    Ecrit_CR(msg)
                                End If

                                ' Only the part before the first "#" is kept: a stored "ABC1#more"
                                ' gives the Order ID "ABC1".
                                OrderId = Split(TableRELANCE.Rows(0).Item("OrderId"), "#")(0)
                                msg = TurboDLL.General.Traduire(" - Numéro d'ordre EBICS (Order ID) : ") & OrderId
                                Ecrit_Journal(msg)
                                msg = ""
                                Ecrit_Journal(msg)
                                msg = TurboDLL.General.Traduire(" - Numéro d'ordre EBICS (Order ID) : ") & OrderId
                                Ecrit_CR(msg)
                                msg = ""
                                Ecrit_CR(msg)
                            End If


                            ' The result must be exactly "OK"; any other text counts as a failure
                            ' and is written to the journal as the error text.
                            If strOK = "OK" Then
                                Dim ListSignature As New List(Of TurboDLL.TSS.SignatureTss)
                                ' The signature list is built for every successful send, but it is
                                ' used only by the flow-tracking and hash calls just below.
                                ListSignature = TurboDLL.TSS.SigToListOfTSSSignature(strFichier)

                                ' Files whose name starts with "Operation EBICS" skip flow
                                ' tracking and hash registration but are still logged as sent.
                                If strFichier IsNot Nothing AndAlso Not strFichier.StartsWith("Operation EBICS") Then
                                    TurboDLL.SuiviFlux.AjoutSuiviFlux(strFichier, OrderId, strFileFormat, strHostId, General.GProfil, ListSignature, General.GMode_Depuis_TSS)
                                    ' The hash of the sent file is Base64-encoded before it is
                                    ' stored with the profile, the current time and the
                                    ' signatures.
                                    TurboDLL.TSS.InsertionInformationEnvoiFlux(Classes_Teletransmission_EBICS.ToBase64(TurboDLL.TSS.CalculHashFichierAValider(strFichier)), General.GProfil, Now, ListSignature)
                                End If

                                msg = TurboDLL.General.Traduire("Fichier") & " " & strFichier & " " & TurboDLL.General.Traduire("envoyé avec succès")
                                Ecrit_Journal(msg)
                                ' Dir returns an empty string when the path does not exist, so
                                ' remittance details are added only for a file still on disk.
                                If FileSystem.Dir(strFichier) <> "" Then AjoutDetailRemise(strFichier)
                                ' strMessageFTP carries the TEST-mode and joint-signature suffixes
                                ' gathered above, so they show only in this success detail.
                                Dim Detail As String = TurboDLL.General.Traduire("Fichier") & " " & strFichier & " " & TurboDLL.General.Traduire("envoyé avec succès") & If(General.GMode_Depuis_TSS, " (Transmission automatique)", "") & strMessageFTP
                                GestionLog.InsertLog("Teletransmission", CodeActionLog.LogTeletransmissionEnvoi, TypeElementLog.LogTeletransmissionFichier, strFichier, True, Nothing, True, Nothing, Nothing, Detail, False, Nothing, GDetailAction)

                                If General.GMode_Depuis_TSS Then
                                    ' The statement has no WHERE clause, so every row of AUTH_SEV2
                                    ' gets the OK state; the failure branch sets KO the same way.
                                    BaseDeDonnees.ExecuterRequete("UPDATE AUTH_SEV2 SET ETAT_TELETRANS_AUTO = 'OK'", AccesModules.ListeModule.ModuleTSS.BDD(), True, Nothing, True, -1, Nothing)
                                End If

                                ' This inner Try keeps a failure of the forecast integration from
                                ' skipping the file handling after the send.
                                Try
                                    If Releve.IsIntegrationPrevAutoActivee() Then
                                        Dim objFichierEnvoye As New CLSContenuFichier(strFichier, True, True, False)
                                        objFichierEnvoye.IntegrationEnPrevisionnel()
                                    End If
                                Catch ex As Exception
                                    msg = "Intégration en prévisonnel : " & ex.Message
                                    Ecrit_Log_Exception(msg)
                                End Try

                            Else
                                msg = TurboDLL.General.Traduire("Echec lors de l'envoi du fichier") & " " & strFichier
                                Ecrit_Journal(msg)
                                Ecrit_Journal(strOK)
                                msg = ""
                                Ecrit_Journal(msg)
                                msg = "----------------------------------------------------"
                                Ecrit_Journal(msg)
                                msg = "----------------------------------------------------"
                                Ecrit_CR(msg)
                                ' Unlike the success detail, which checks only the TSS mode, the
                                ' failure detail is marked automatic in TSS mode or in service
                                ' mode.
                                Dim strDetail = TurboDLL.General.Traduire("Echec lors de l'envoi du fichier") & " " & If(General.GMode_Depuis_TSS Or General.GMode_Service, " (Transmission automatique) ", "") & strFichier
                                GestionLog.InsertLog("Teletransmission", CodeActionLog.LogTeletransmissionEnvoi, TypeElementLog.LogTeletransmissionFichier, strFichier, True, Nothing, True, Nothing, Nothing, strDetail, False, Nothing, GDetailAction)

                                If General.GMode_Depuis_TSS Then
                                    BaseDeDonnees.ExecuterRequete("UPDATE AUTH_SEV2 SET ETAT_TELETRANS_AUTO = 'KO'", AccesModules.ListeModule.ModuleTSS.BDD(), True, Nothing, True, -1, Nothing)
                                End If
                            End If

                        Else 'Recuperation
                            If strOK = "OK" Then
                                ' strDetail is built before the journal lines below, but the
                                ' journal text reaches the log through GDetailAction at the
                                ' InsertLog call.
                                Dim strDetail = TurboDLL.General.Traduire("Fichier") & " " & strFichier & " " & TurboDLL.General.Traduire("reçu avec succès") & vbCrLf
                                msg = TurboDLL.General.Traduire("Fichier") & " " & strFichier & " " & TurboDLL.General.Traduire("reçu avec succès")
                                Ecrit_Journal(msg)
                                Dim Fichier As New IO.FileInfo(strFichier)
                                Dim NbRecord As Integer
                                If strTaille <> "" Then
                                    ' The file size is divided by Taille minus 2 and the Double
                                    ' result is rounded on assignment to Integer: a 2,400-byte
                                    ' file with Taille 122 gives 2400 / 120 = 20 records.
                                    NbRecord = Fichier.Length / (strTaille - 2)
                                    msg = TurboDLL.General.Traduire("Nombre d'enregistrements : ") & NbRecord
                                    Ecrit_Journal(msg)
                                End If
                                Dim strCommande As String
                                ' This block only journals which post-reception command is
                                ' configured; the copy or script itself runs further down, after
                                ' the possible rewrite, so it always sees the final file content.
                                strCommande = General.LireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "COMMANDE", "")
                                Select Case strCommande
                                    Case "COPY"
                                        Dim strPathCopy As String
                                        strPathCopy = General.LireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "PATH_COPY", "")
                                        msg = TurboDLL.General.Traduire("Fichier dupliqué dans le répertoire suivant : ") & strPathCopy & vbCrLf
                                        Ecrit_Journal(msg)
                                    Case "SCRIPT"
                                        Dim strPathScript As String
                                        strPathScript = General.LireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "PATH_SCRIPT", "")
                                        msg = TurboDLL.General.Traduire("Excution du script : ") & strPathScript & vbCrLf
                                        Ecrit_Journal(msg)
                                End Select

                                GestionLog.InsertLog("Teletransmission", CodeActionLog.LogTeletransmissionReception, TypeElementLog.LogTeletransmissionFichier, strFichier, True, Nothing, True, Nothing, Nothing, strDetail, False, Nothing, GDetailAction)
                            Else
                                msg = TurboDLL.General.Traduire("Echec lors de la réception du fichier ") & If(General.GMode_Depuis_TSS Or General.GMode_Service, " (Récupération automatique) ", "") & IO.Path.GetFileName(strFichier)
                                Ecrit_Journal(msg)
                                msg = TurboDLL.General.Traduire("Erreur : ") & strOK
                                Ecrit_Journal(msg)
                                msg = ""
                                Ecrit_Journal(msg)
                                msg = "----------------------------------------------------"
                                Ecrit_Journal(msg)
                                msg = "----------------------------------------------------"
                                Ecrit_CR(msg)
                                Dim strDetail = TurboDLL.General.Traduire("Echec lors de la réception du fichier") & " " & If(General.GMode_Depuis_TSS Or General.GMode_Service, " (Récupération automatique) ", "") & IO.Path.GetFileName(strFichier)
                                GestionLog.InsertLog("Teletransmission", CodeActionLog.LogTeletransmissionReception, TypeElementLog.LogTeletransmissionFichier, strFichier, True, Nothing, True, Nothing, Nothing, strDetail, False, Nothing, GDetailAction)
                            End If
                        End If

                        If strSens = "A" And strOK = "OK" Then
                            ' The companion .sig file, when present, gets the same after-send
                            ' handling as the data file.
                            TraitementFichierApresEnvoi(strFichier)

                            If IO.File.Exists(strFichier & ".sig") Then
                                TraitementFichierApresEnvoi(strFichier & ".sig")
                            End If
                        End If


                        If strSens = "R" And strOK = "OK" Then
                            Dim StFic As System.IO.StreamReader = Nothing
                            Dim SaveFile As System.IO.StreamWriter = Nothing
                            Try
                                ' Code page 1252 keeps one byte per character, so the character
                                ' positions checked below match the record layout.
                                StFic = New System.IO.StreamReader(strFichier, System.Text.Encoding.GetEncoding(1252))
                                Dim ligne As String

                                ligne = StFic.ReadLine
                                ' Only the first line is read to decide; the reader is closed and
                                ' reopened for the full pass, which keeps the file free for the
                                ' later delete and move.
                                StFic.Close()

                                ' The five characters from position 3 of the first line are
                                ' searched for in the INI list (default "30007;10107") by
                                ' substring, and the rewrite runs only when that line is also
                                ' exactly 120 characters long.
                                If InStr(General.LireFichierINI(General.IniFile, "GENERAL", "CODE_BANQUE_RELEVE_ERRONE", "30007;10107"), Mid(ligne, 3, 5)) > 0 AndAlso ligne.Length = 120 Then
                                    StFic = New System.IO.StreamReader(strFichier, System.Text.Encoding.GetEncoding(1252))
                                    ' The output goes to a side file with CRLF line endings, which
                                    ' replaces the original only after every line is written.
                                    SaveFile = New System.IO.StreamWriter(strFichier & "_temp_.tmp", False, System.Text.Encoding.GetEncoding(1252)) With {.NewLine = vbCrLf}
                                    While StFic.Peek() >= 0
                                        ligne = StFic.ReadLine
                                        ' Replace called with a start position returns only the
                                        ' text from that position on, so joining Left(ligne, 103)
                                        ' back in keeps the whole line with a "{" in column 104
                                        ' instead of "é" (and a "}" instead of "è" just below).
                                        If Mid(ligne, 104, 1).ToLower = "é" Then
                                            ligne = Left(ligne, 103) & Replace(ligne, "é", "{", 104, 1)
                                        End If
                                        If Mid(ligne, 104, 1).ToLower = "è" Then
                                            ligne = Left(ligne, 103) & Replace(ligne, "è", "}", 104, 1)
                                        End If
                                        SaveFile.WriteLine(ligne)
                                    End While
                                    StFic.Close()
                                    SaveFile.Close()
                                    ' The original is deleted before the move because File.Move
                                    ' does not overwrite an existing target.
                                    IO.File.Delete(strFichier)
                                    IO.File.Move(strFichier & "_temp_.tmp", strFichier)
                                End If
                            Catch ex As Exception
                                msg = "Traitement Boucle Postcommunication : " & ex.ToString
                                Ecrit_Log_Exception(msg)
                            Finally
                                ' Closing again in Finally covers exceptions thrown while either
                                ' stream was still open.
                                If Not IsNothing(StFic) Then StFic.Close()
                                If Not IsNothing(SaveFile) Then SaveFile.Close()
                            End Try
                        End If

                        If strSens = "R" And strOK = "OK" Then
                            Dim strCommande As String
                            strCommande = General.LireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "COMMANDE", "")
                            Select Case strCommande
                                Case "COPY"
                                    Dim strPathCopy As String
                                    strPathCopy = General.LireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "PATH_COPY", "")
                                    If IO.Directory.Exists(strPathCopy) Then
                                        ' The copy overwrites a file of the same name in the
                                        ' target folder; a missing folder skips the copy without
                                        ' any message.
                                        IO.File.Copy(strFichier, IO.Path.Combine(strPathCopy, IO.Path.GetFileName(strFichier)), True)
                                    End If
                                Case "SCRIPT"
                                    Dim strPathScript As String
                                    strPathScript = General.LireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "PATH_SCRIPT", "")
                                    If IO.File.Exists(strPathScript) Then
                                        ' The script is started through the shell with the quoted
                                        ' file path and profile as its two arguments, and is not
                                        ' waited for, so its outcome is not checked here.
                                        Dim processus As New Process
                                        With processus.StartInfo
                                            .FileName = strPathScript
                                            .Arguments = """" & strFichier & """" & " """ & General.GProfil & """"
                                            .UseShellExecute = True
                                            .WindowStyle = ProcessWindowStyle.Normal
                                        End With
                                        processus.Start()
                                    End If
                                ' This Case matches only the literal text "Else", so any other
                                ' unknown command also does nothing.
                                Case "Else"
                                'nothing
                            End Select
                        End If

                        If strSens = "R" And strOK <> "OK" Then
                            ' A failed reception removes whatever file was left at the target
                            ' path, if one exists.
                            If FileSystem.Dir(strFichier) <> "" Then Kill(strFichier)
                        End If

                        ' The *.~~~ files in the Temp folder under the startup path are deleted
                        ' after every operation that had a RELANCE row.
                        Dim DirTmp As New System.IO.DirectoryInfo(IO.Path.Combine(Application.StartupPath, "Temp"))
                        If DirTmp.Exists Then
                            Dim FiATSupprimer() As IO.FileInfo
                            FiATSupprimer = DirTmp.GetFiles("*.~~~")
                            For Each f As IO.FileInfo In FiATSupprimer
                                f.Delete()
                            Next
                        End If
                    End If

                Catch ex As Exception
                    ' A failure in one operation is logged with its full stack and the loop goes
                    ' on with the next one.
                    Dim msg As String = "Traitement Boucle Postcommunication : " & ex.ToString
                    Ecrit_Log_Exception(msg)
                End Try
            Next

        Catch ex As Exception
            Dim msg As String = "Traitement Postcommunication : " & ex.ToString
            Ecrit_Log_Exception(msg)
        End Try

    End Sub



End Module
