Imports System.IO
Imports System.Security.Cryptography

Module Crypto

    ''' <summary>
    ''' Re-encrypts a PKCS#12 file under a new password. It loads the file with Old_Password into a
    ''' BouncyCastle store, saves that store to a sibling .new file, and then lets that file replace
    ''' the original. Returns True on success; any exception is shown to the user through the shared
    ''' dialog form and gives False.
    ''' </summary>
    Public Function PKCS12_Change_Password(ByVal Path_PKCS12 As String, ByVal Old_Password As String, ByVal New_Password As String) As Boolean
        Dim File_stream_PKCS12 As FileStream = Nothing
        Dim File_stream_PKCS12_new As FileStream = Nothing
        Try
            File_stream_PKCS12 = New FileStream(Path_PKCS12, FileMode.Open, FileAccess.Read)
            ' FileMode.Create overwrites a leftover .new file. Because this file is opened before
            ' Load, a wrong old password still leaves an empty .new file behind.
            File_stream_PKCS12_new = New FileStream(Path_PKCS12 + ".new", FileMode.Create)

            Dim objPKCS12_old As New Org.BouncyCastle.Pkcs.Pkcs12Store()
            objPKCS12_old.Load(File_stream_PKCS12, Old_Password)
            ' The source stream is closed as soon as the store is loaded, because File.Delete
            ' below fails while the file is still open.
            File_stream_PKCS12.Close()
            objPKCS12_old.Save(File_stream_PKCS12_new, New_Password, New Org.BouncyCastle.Security.SecureRandom())
            ' The new file must be closed before File.Move. The second Close calls in Finally are
            ' harmless on streams that are already closed.
            File_stream_PKCS12_new.Close()

            ' The original is deleted before the move, so if Move throws, the re-encrypted data
            ' survives only in the .new file.
            File.Delete(Path_PKCS12)
            File.Move(Path_PKCS12 + ".new", Path_PKCS12)

        Catch ex As Exception
            Dim MsgbBox As New ClsModalMsgBox("Erreur lors du changement de mot de passe", "Erreur lors du changement de mot de passe : " & vbCrLf & ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
            General.FrmDialogCommunication.ShowModalMsgBoxDialog(MsgbBox)
            ' Blocks the calling thread, polling every 100 ms, until the dialog form clears
            ' gBlnAttenteForm. This is the same wait ClsModalForm.ShowDialog uses.
            Do While General.FrmDialogCommunication.gBlnAttenteForm
                Threading.Thread.Sleep(100)
            Loop
            Return False
        Finally
            If File_stream_PKCS12 IsNot Nothing Then
                File_stream_PKCS12.Close()
            End If
            If File_stream_PKCS12_new IsNot Nothing Then
                File_stream_PKCS12_new.Close()
            End If
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Encodes with code page 1251 and decodes the bytes as ASCII, so the result holds only ASCII
    ''' characters. Any byte above 127 comes back as a question mark under the ASCII decoder's
    ''' default replacement.
    ''' </summary>
    Public Function ReplaceAccent(ByVal Chaine As String) As String
        Dim bytetext() As Byte = System.Text.Encoding.GetEncoding(1251).GetBytes(Chaine)
        Dim returnval As String = System.Text.Encoding.ASCII.GetString(bytetext)
        Return returnval
    End Function

    ''' <summary>
    ''' Returns the MD5 digest of the file's bytes, formatted as text by Ebics.ByteArrayToString. A
    ''' missing or unreadable file makes the FileStream constructor throw to the caller.
    ''' </summary>
    Public Function Checksum(ByVal StrCheminFichier As String) As String

        Dim FileStreham As New FileStream(StrCheminFichier, FileMode.Open, FileAccess.Read)
        Dim provider As New MD5CryptoServiceProvider()

        Dim b() As Byte = provider.ComputeHash(FileStreham)
        FileStreham.Close()
        Return Ebics.ByteArrayToString(b)

    End Function

    ''' <summary>
    ''' True when RELEVE already holds a row whose REL_CHECKSUM equals this file's MD5 text, meaning
    ''' the same content was recorded before. A Nothing result and zero rows both give False.
    ''' </summary>
    Public Function isRemiseIntegreeEnPrev(ByVal strNomFichier As String) As Boolean
        Dim strRequete As String = "SELECT REL_NUM from RELEVE Where REL_CHECKSUM = '" + Checksum(strNomFichier) + "';"
        Dim dtDonnees As DataTable = Nothing

        dtDonnees = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strRequete, Acces_Donnees.ListeModule.ModuleReleve.BDD(), True, Nothing, -1, Nothing, Nothing)

        If dtDonnees Is Nothing Then
            Return False
        ElseIf dtDonnees.Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Decides whether a file may be sent after checking every BBAN/IBAN in it. True means go on
    ''' sending. False with blnIgnore True means skip this file, and False with blnIgnore False
    ''' means stop the sends, as the logged messages state. blnIsAuto tells whether the outcome came
    ''' from the INI setting rather than the user; it is left untouched when nothing is wrong.
    ''' </summary>
    Public Function ControleValiditeBbanIban(ByVal strFichier As String, ByRef blnIgnore As Boolean, ByRef blnIsAuto As Boolean) As Boolean

        Dim MyFic As String = My.Application.Info.DirectoryPath + "\BPEuro.ini"
        Dim MyGBao As New TurboDLL.GestionDesFichiersIni.GestionFichierIni(MyFic)

        ' No check is made when the file is missing, when the INI switch
        ' ControleBbanIbanAvantEnvoi is off (its default), or in automatic or TSS mode. CBool
        ' throws on an INI value that is neither a boolean word nor a number.
        If Not IO.File.Exists(strFichier) OrElse Not CBool(MyGBao.LireINI("Transmission", "ControleBbanIbanAvantEnvoi", "False")) OrElse GMode_automatique OrElse GMode_Depuis_TSS Then
            Return True
        Else

            Communication.MyNotification(0, 10002, -1, TurboDLL.General.Traduire("Contrôle préliminaire du fichier") & "'" + IO.Path.GetFileName(strFichier) + "'")

            Dim objListMessage As New List(Of String)
            Dim blnCanBeCheck As Boolean = True
            Dim objCLSContenuFichier As New TurboDLL.CLSContenuFichier(strFichier, True, True, True)
            ' The first message is a header naming the file. Each later entry describes one faulty
            ' account, and the whole list is what the analysis form shows.
            objListMessage.Add(TurboDLL.General.Traduire("Analyse du fichier") & " '" + strFichier + "'")

            Dim blnIsOK As Boolean = True
            ' A file whose type is INCONNU is not analysed, so blnIsOK stays True and the function
            ' returns True.
            Dim blnFichierHaveToBeChecked As Boolean = Not objCLSContenuFichier.Type_Fichier = "INCONNU"

            Dim tltre_remise As Integer = 1
            Dim tltre_operation As Integer = 1
            If blnFichierHaveToBeChecked Then
                Dim strTypeaCheckerVirement As String = "LMC"
                ' Types whose code is a substring of LMC, for example M or LM, skip the account
                ' checks and count as correct.
                If strTypeaCheckerVirement.Contains(objCLSContenuFichier.Type_Fichier) Then
                    blnCanBeCheck = True

                Else
                    For Each remTmp As TurboDLL.Remise In objCLSContenuFichier.RemiseCollection
                        ' ControleCoherenceBbanIban returns Nothing for a consistent account and a
                        ' message otherwise. Any message marks the file as faulty.
                        Dim strResultat As String = remTmp.Compte_Emetteur.ControleCoherenceBbanIban

                        If strResultat IsNot Nothing Then
                            blnIsOK = False
                            objListMessage.Add(TurboDLL.General.Traduire("Remise") + "  " + CStr(tltre_remise) + " : Domiciliation émetteur (" + remTmp.Compte_Emetteur.Numero_Compte + "): " + strResultat)
                        End If
                        ' Destination accounts that are Nothing are skipped but still counted. The
                        ' operation counter is not reset per remise, so numbering runs across the
                        ' whole file: with three operations in remise 1, the first operation of
                        ' remise 2 is numbered 4.
                        For Each op In remTmp.Operations
                            If op.Compte_Destinataire IsNot Nothing Then
                                strResultat = op.Compte_Destinataire.ControleCoherenceBbanIban
                                If strResultat IsNot Nothing Then
                                    blnIsOK = False
                                    objListMessage.Add(TurboDLL.General.Traduire("Remise") + " " + CStr(tltre_remise) + " Opération " + CStr(tltre_operation) + " : Domiciliation destinataire (" + op.Compte_Destinataire.Numero_Compte + ") : " + strResultat)
                                End If
                            End If
                            tltre_operation = tltre_operation + 1
                        Next
                        tltre_remise = tltre_remise + 1
                    Next
                End If

            End If

            If Not blnIsOK Then
                ' ComportementControleBbanIban selects the reaction: 0 asks the user, 1 stops the
                ' sends and 2 ignores the file.
                Dim intComportement As Integer = TurboDLL.General.TransformeCInt(MyGBao.LireINI("Transmission", "ComportementControleBbanIban", 0), 0)

                If intComportement = 0 Then 'Manuel

                    blnIsAuto = False

                    ' The form gets the problem list with blnIgnore False. An OK answer sends the
                    ' file anyway and Ignore skips it; any other answer, including None, stops the
                    ' sends.
                    Dim frmForm As New ClsModalForm(ClsModalForm.Type_Form.TypeFormAnalyseFichier, objListMessage, False, General.FrmDialogCommunication)
                    Select Case frmForm.ShowDialog
                        Case DialogResult.OK

                            Communication.MyNotification(0, 10003, 0, "Le fichier contient des incohérences (BBAN ou IBAN) (Envoi et poursuite par l'utilisateur)")

                            TurboDLL.GestionLogs.GestionLog.InsertLog("Teletransmission",
                                                            TurboDLL.GestionLogs.CodeActionLog.Action_AccepteErreur,
                                                            TurboDLL.GestionLogs.TypeElementLog.TypeElementFichier,
                                                            "", True, Nothing, True, Nothing, Nothing,
                                                            "Le fichier '" + System.IO.Path.GetFileName(strFichier) + "' contient des erreurs (Envoi et poursuite par l'utilisateur)",
                                                            True, Nothing, Nothing)

                            Return True
                        Case DialogResult.Ignore

                            Communication.MyNotification(0, 10003, 0, "Le fichier contient des incohérences (BBAN ou IBAN) et a été ignoré (Poursuite par l'utilisateur)")

                            TurboDLL.GestionLogs.GestionLog.InsertLog("Teletransmission",
                                                            TurboDLL.GestionLogs.CodeActionLog.Action_AccepteErreur,
                                                            TurboDLL.GestionLogs.TypeElementLog.TypeElementFichier,
                                                            "", True, Nothing, True, Nothing, Nothing,
                                                            "Le fichier '" + System.IO.Path.GetFileName(strFichier) + "' contient des erreurs et a été ignoré (poursuite par l'utilisateur)",
                                                            True, Nothing, Nothing)

                            blnIgnore = True
                            Return False

                        Case Else

                            blnIgnore = False

                            Communication.MyNotification(0, 10003, 0, "Le fichier contient des incohérences (BBAN ou IBAN) et les envois ont été arrêté (Annulation par l'utilisateur)")

                            TurboDLL.GestionLogs.GestionLog.InsertLog("Teletransmission",
                                                            TurboDLL.GestionLogs.CodeActionLog.Action_AccepteErreur,
                                                            TurboDLL.GestionLogs.TypeElementLog.TypeElementFichier,
                                                            "", True, Nothing, True, Nothing, Nothing,
                                                            "Le fichier '" + System.IO.Path.GetFileName(strFichier) + "' contient des erreurs et les envois ont été arrêté (Annulation par l'utilisateur)",
                                                            True, Nothing, Nothing)


                            Return False
                    End Select

                End If

                ' Reached only when intComportement is not 0, since every manual branch returns.
                blnIsAuto = True
                Try
                    ' A value other than 1 or 2 matches no case and leaves blnIgnore as the caller
                    ' passed it. That path ends at the final Return True after the report.
                    Select Case intComportement

                        Case 1 ' annulation automatique

                            Communication.MyNotification(0, 10003, 0, "Le fichier contient des incohérences (BBAN ou IBAN) et les envois ont été arrêté (Annulation automatique)")
                            TurboDLL.GestionLogs.GestionLog.InsertLog("Teletransmission",
                                                            TurboDLL.GestionLogs.CodeActionLog.Action_AccepteErreur,
                                                            TurboDLL.GestionLogs.TypeElementLog.TypeElementFichier,
                                                            "", True, Nothing, True, Nothing, Nothing,
                                                            "Le fichier '" + System.IO.Path.GetFileName(strFichier) + "' contient des erreurs et les envois ont été arrêté (Annulation automatique)",
                                                            True, Nothing, Nothing)
                            blnIgnore = False
                            Return False

                        Case 2 'mode ignore automatiquement

                            Communication.MyNotification(0, 10003, 0, "Le fichier contient des incohérences (BBAN ou IBAN) et a été ignoré (Action automatique)")
                            TurboDLL.GestionLogs.GestionLog.InsertLog("Teletransmission",
                                                            TurboDLL.GestionLogs.CodeActionLog.Action_AccepteErreur,
                                                            TurboDLL.GestionLogs.TypeElementLog.TypeElementFichier,
                                                            "", True, Nothing, True, Nothing, Nothing,
                                                            "Le fichier '" + System.IO.Path.GetFileName(strFichier) + "' contient des erreurs et a été ignoré (Action automatique)",
                                                            True, Nothing, Nothing)
                            blnIgnore = True
                            Return False
                    End Select

                Finally
                    ' Finally runs before the Return in the Case branches completes, so the report
                    ' shows the blnIgnore value just set. ControleBbanIbanRapportSiErreur defaults
                    ' to True.
                    If TurboDLL.General.TransformeCBool(MyGBao.LireINI("Transmission", "ControleBbanIbanRapportSiErreur", "True")) Then

                        Dim fobjForm As New ClsModalForm(ClsModalForm.Type_Form.TypeFormAnalyseFichier, objListMessage, blnIgnore, General.FrmDialogCommunication)
                        fobjForm.ShowDialog()

                    End If
                End Try
            End If

            Return True
        End If

    End Function

    ''' <summary>
    ''' Shrinks a form to fit the working area of the screen it is on, and never enlarges or moves
    ''' it. The nested tests amount to clamping width and height independently: a 1600x900 form on a
    ''' 1280x1024 area becomes 1280x900.
    ''' </summary>
    Public Sub GeneralAfficherForm(ByRef Form1 As System.Windows.Forms.Form)

        Dim EcranHauteur As Integer
        Dim EcranLargeur As Integer
        EcranHauteur = Screen.GetWorkingArea(Form1).Height
        EcranLargeur = Screen.GetWorkingArea(Form1).Width


        If EcranLargeur < Form1.Width Then
            Form1.Width = EcranLargeur
            If EcranHauteur < Form1.Height Then
                Form1.Height = EcranHauteur
            End If
        Else
            If EcranHauteur < Form1.Height Then
                Form1.Height = EcranHauteur
                If EcranLargeur < Form1.Width Then
                    Form1.Width = EcranLargeur
                End If
            Else

            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks a file as accepted in SYNC_FILE_TSS, keyed by the Base64 form of the hash from
    ''' TSS.CalculHashFichierAValider, then writes a log entry. The other values that call returns
    ''' by reference are not used here.
    ''' </summary>
    Public Sub ValiderCeFlux(ByVal strCheminFichier As String)
        Dim strCheminFichierLocal As String = strCheminFichier

        Dim strUID As String

        Dim blnHasB64 As Boolean = False
        Dim encryptedHash_Local As String = Nothing
        Dim UID_Local As String = Nothing
        Dim fileHash_Local As Byte() = Nothing
        strUID = Convert.ToBase64String(TurboDLL.TSS.CalculHashFichierAValider(strCheminFichierLocal, blnHasB64, encryptedHash_Local, UID_Local, fileHash_Local))

        ' Base64 text holds no single quote, so strUID goes into the SQL as it is, while the file
        ' name and profile have their quotes doubled.
        Dim drResult As DataRow = TurboDLL.BaseDeDonnees.RecupererDonneesDataRow("SELECT * FROM SYNC_FILE_TSS WHERE HASH_B64 = '" & strUID & "'", TurboDLL.AccesModules.ListeModule.ModuleTSS.BDD(), Nothing, True, -1, Nothing, Nothing)

        ' The row is created only if absent, so the UPDATE below always finds a row to change and
        ' repeated calls keep one row per hash.
        If drResult Is Nothing Then
            ' Insertion du record : 
            TurboDLL.BaseDeDonnees.ExecuterRequete(String.Format("INSERT INTO SYNC_FILE_TSS (HASH_B64, NOM_FICHIER) VALUES ('{0}','{1}')", strUID, Replace(System.IO.Path.GetFileName(strCheminFichier), "'", "''")), TurboDLL.AccesModules.ListeModule.ModuleTSS.BDD(), True, Nothing, True, -1, Nothing)
        End If

        ' On a SQL database the server's CURRENT_TIMESTAMP dates the action; otherwise
        ' FormaterDate writes the local Now as a literal.
        If TurboDLL.SQLHelper.IsBaseSQL(Acces_Donnees.ListeModule.ModuleTSS.BDD()) Then
            ' DATE_DERNIER_ENVOI is cleared and ETAT is set to ACCEPTED. ACTEUR records the
            ' current profile followed by a fixed suffix.
            TurboDLL.BaseDeDonnees.ExecuterRequete("UPDATE SYNC_FILE_TSS SET DATE_DERNIER_ENVOI = NULL, ETAT = 'ACCEPTED', DATE_ACTION = CURRENT_TIMESTAMP, ACTEUR = '" & Replace(GProfil, "'", "''") & " (Suite Entreprise)' WHERE HASH_B64 = '" & strUID & "'", TurboDLL.AccesModules.ListeModule.ModuleTSS.BDD(), True, Nothing, True, -1, Nothing)
        Else
            TurboDLL.BaseDeDonnees.ExecuterRequete("UPDATE SYNC_FILE_TSS SET DATE_DERNIER_ENVOI = NULL, ETAT = 'ACCEPTED', DATE_ACTION = " & TurboDLL.General.FormaterDate(Now, True) & ", ACTEUR = '" & Replace(GProfil, "'", "''") & " (Suite Entreprise)' WHERE HASH_B64 = '" & strUID & "'", TurboDLL.AccesModules.ListeModule.ModuleTSS.BDD(), True, Nothing, True, -1, Nothing)
        End If


        TurboDLL.GestionLogs.GestionLog.InsertLog(TurboDLL.AccesModules.ListeModule.ModuleTSS.ValeurModule(), TurboDLL.GestionLogs.CodeActionLog.Action_Visualisation, TurboDLL.GestionLogs.TypeElementLog.TypeElementFluxTSS, System.IO.Path.GetFileName(strCheminFichier), _
                                         True, Nothing, True, strUID, GProfil, Nothing, True, Nothing, Nothing)

        TurboDLL.ContenuFichier.GetAvailableObjParapheurValideur("")

    End Sub

    ''' <summary>
    ''' Rewrites Scenario_SEPAmail.XML in the technical log folder with the file names of EBICS
    ''' operations whose SENS_TRANSFERT is R and whose format contains sepamail or equals
    ''' pain.002.001.03.psr.
    ''' </summary>
    Public Sub GenerationListeOperationSEPAmail()

        Dim chemin As String = IO.Path.Combine(Communication.GDirectoryLogTechnique, "Scenario_SEPAmail.XML")
        If IO.File.Exists(chemin) Then
            ' The old file is deleted first so the XML reflects only the current query result.
            IO.File.Delete(chemin)
        End If
        ' The joins keep only operations that have both a matching OPE_EBICS row and a matching
        ' server.
        Dim request As String = "SELECT * FROM OPE_EBICS, OPERATION, SERVEUR WHERE (OPE_EBICS.FILE_FORMAT LIKE '%sepamail%' OR OPE_EBICS.FILE_FORMAT LIKE 'pain.002.001.03.psr') AND OPE_EBICS.ID_OPERATION = OPERATION.ID_OPERATION AND OPERATION.SENS_TRANSFERT = 'R' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR"

        Dim dataTable As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(request, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule(), True, Nothing, -1, Nothing, Nothing)

        Dim listeFichier As New Communication.Liste_Fichier

        ' A NULL NOM_FICHIER makes CStr throw, which ends the export before the file is written.
        For Each row As DataRow In dataTable.Rows()
            listeFichier.Add(New Communication.Fichier(CStr(row.Item("NOM_FICHIER"))))
        Next

        ' chemin already starts with GDirectoryLogTechnique; when that folder is a rooted path,
        ' Path.Combine returns chemin unchanged.
        Classes_Teletransmission_EBICS.SerializeObjectToFileXML(IO.Path.Combine(Communication.GDirectoryLogTechnique, chemin), listeFichier, GetType(Communication.Liste_Fichier), True)
    End Sub
End Module
