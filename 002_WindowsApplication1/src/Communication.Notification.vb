' Handles the communication side of file transfers and rewrites files in place. MyNotification
' turns each notification event code into text on the shared clsDonneesUtilisateurCommunication
' object and passes that object to the dialog's background worker as a progress report.
' MajSequence records finished transfers by raising operation sequence numbers in the database.
' Filtrage_Fichier_Deprecated replaces characters outside a small allowed set with spaces, and
' TraitementFichierVCOMEdifact rewraps a file into uppercase lines of a fixed length.
' MyNotification and MajSequence read or change module-level state such as blnCarteParametreOK,
' gintIDEXE and the FrmDialogCommunication form.
#Region "Imports"

Imports Turbo
Imports Turbo.Crypto
Imports System.CodeDom.Compiler
Imports System.Runtime.CompilerServices
Imports TurboDLL
Imports System.Text.RegularExpressions
Imports VB = Microsoft.VisualBasic

#End Region

Partial Public Module Communication

    ''' <summary>
    ''' Translates one event into display text. Each branch sets a property of
    ''' clsDonneesUtilisateurCommunication, and then the whole object is reported to the dialog's
    ''' background worker. cr is the result code: 0 means success for the 30x events, and -1 selects
    ''' the append path for 10001 and 10002. The return value is always 0, whatever evt or cr is.
    ''' </summary>
    Public Function MyNotification(ByVal source As Integer, ByVal evt As Integer, ByVal cr As Integer, ByVal Message As String) As Integer

        Select Case evt
            Case 301
                If InStr(Message, "Appel", vbTextCompare) <> 0 Then
                    ' InStr gives the 1-based position of '@', and used as a 0-based Substring
                    ' index this yields the text after it. For "Appel x@12345", InStr returns 8
                    ' and Substring(8) gives "12345". Without an '@', InStr returns 0 and the
                    ' whole message is used.
                    clsDonneesUtilisateurCommunication.AjoutTextLstMessage = "Appel du numéro Transpac " & Message.Substring(InStr(Message, "@"))
                    clsDonneesUtilisateurCommunication.TextLabel1 = "Appel du numéro Transpac " & Message.Substring(InStr(Message, "@"))
                Else
                    ' A message without the keyword is treated as the end of the step begun above,
                    ' so only an OK or failure suffix is set.
                    If cr = 0 Then
                        clsDonneesUtilisateurCommunication.TextUpdateListBox = " ... OK"
                    Else
                        clsDonneesUtilisateurCommunication.TextUpdateListBox = " ... Echec"
                    End If
                End If

            Case 302
                If InStr(Message, "Envoi", vbTextCompare) <> 0 Then
                    clsDonneesUtilisateurCommunication.AjoutTextLstMessage = Message
                    clsDonneesUtilisateurCommunication.TextLabel1 = Message
                Else
                    If cr = 0 Then
                        clsDonneesUtilisateurCommunication.TextUpdateListBox = " ... OK"
                    Else
                        clsDonneesUtilisateurCommunication.TextUpdateListBox = " ... Echec"
                        ' A failed 302 or 303 step clears blnCarteParametreOK, while failures of
                        ' 301 and 310 leave it unchanged.
                        blnCarteParametreOK = False
                    End If
                End If

            Case 303
                If InStr(Message, "Attente", vbTextCompare) <> 0 Then
                    clsDonneesUtilisateurCommunication.AjoutTextLstMessage = Message
                    clsDonneesUtilisateurCommunication.TextLabel1 = Message
                Else
                    If cr = 0 Then
                        clsDonneesUtilisateurCommunication.TextUpdateListBox = " ... OK"
                    Else
                        clsDonneesUtilisateurCommunication.TextUpdateListBox = " ... Echec"
                        blnCarteParametreOK = False
                    End If
                End If

            Case 304
                ' The direction label picks the wording: ALLER for a file being sent and RETOUR
                ' for a statement being retrieved. Any other label sets nothing for this event.
                Select Case FrmDialogCommunication.LblSensTransaction.Text
                    Case "ALLER"
                        clsDonneesUtilisateurCommunication.AjoutTextLstMessage = TurboDLL.General.Traduire("Envoi du fichier") & " " & FrmDialogCommunication.LblNomFichier.Text
                        clsDonneesUtilisateurCommunication.TextLabel1 = TurboDLL.General.Traduire("Envoi du fichier") & " " & FrmDialogCommunication.LblNomFichier.Text
                    Case "RETOUR"
                        clsDonneesUtilisateurCommunication.AjoutTextLstMessage = TurboDLL.General.Traduire("Récupération du relevé") & " " & FrmDialogCommunication.LblNomFichier.Text
                        clsDonneesUtilisateurCommunication.TextLabel1 = TurboDLL.General.Traduire("Récupération du relevé") & " " & FrmDialogCommunication.LblNomFichier.Text
                End Select

            Case 307
                Select Case FrmDialogCommunication.LblSensTransaction.Text
                    Case "ALLER"
                        If cr = 0 Then
                            ' Adds the current record size to the bytes already shown, giving the
                            ' new sent total.
                            clsDonneesUtilisateurCommunication.TextOctetsEnvoye = CInt(FrmDialogCommunication.LblTailleEnreg.Text) + CInt(FrmDialogCommunication.Lbloctetsenvoyes.Text)
                            ' The percentage reads the bytes label as it stands, before this
                            ' event's record is added, so it lags the total by one record. For
                            ' example, 500 of 2000 bytes gives CInt(25.0) = 25 %. Any value of 100
                            ' or more is shown as 100 %.
                            Dim tmp As Integer = CInt((CInt(FrmDialogCommunication.Lbloctetsenvoyes.Text) / CInt(FrmDialogCommunication.LblTailleFichier.Text)) * 100)
                            If tmp < 100 Then
                                clsDonneesUtilisateurCommunication.TextNBEnregistrements = tmp & " %"
                            Else
                                clsDonneesUtilisateurCommunication.TextNBEnregistrements = "100 %"
                            End If
                        End If
                End Select

            Case 308
                Select Case FrmDialogCommunication.LblSensTransaction.Text
                    Case "RETOUR"
                        If cr = 0 Then
                            ' Counts one more received record on top of the value currently in
                            ' LblNbEnreg.
                            clsDonneesUtilisateurCommunication.TextNBEnregistrements = CInt(FrmDialogCommunication.LblNbEnreg.Text) + 1
                        End If
                End Select

            ' These empty cases (309, 2700–2899 and 3200–3299) keep those events out of Case Else.
            ' They add no text but still trigger the progress report below.
            Case 309

            Case 310
                If cr = 0 Then
                    clsDonneesUtilisateurCommunication.TextUpdateListBox = " ... OK"
                Else
                    clsDonneesUtilisateurCommunication.TextUpdateListBox = " ... Echec"
                End If

            Case 320
                clsDonneesUtilisateurCommunication.AjoutTextLstMessage = Message

            Case 2700 To 2899
            Case 3200 To 3299

            ' For 10001 and 10002, cr = -1 adds the message as a new entry, and any other cr sets
            ' it through TextUpdateListBox instead.
            Case 10001
                If cr = -1 Then
                    clsDonneesUtilisateurCommunication.AjoutTextLstMessage = Message
                Else
                    clsDonneesUtilisateurCommunication.TextUpdateListBox = Message
                End If

            Case 10002
                If cr = -1 Then
                    clsDonneesUtilisateurCommunication.AjoutTextLstMessage = Message
                Else
                    clsDonneesUtilisateurCommunication.TextUpdateListBox = Message
                End If

            Case 10003
                clsDonneesUtilisateurCommunication.TextLblMessage = Message

            Case Else
                ' Unknown events are shown raw as evt,cr,Message; for example, event 405 with cr 2
                ' and message "x" gives "405,2,x".
                clsDonneesUtilisateurCommunication.AjoutTextLstMessage = evt & "," & cr & "," & Message
        End Select

        ' Reported with percentage -1 and the shared object as user state. While the dialog form
        ' is Nothing, nothing is reported, although the properties above are still set.
        If FrmDialogCommunication IsNot Nothing Then
            FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
        End If

        Return 0

    End Function

    ''' <summary>
    ''' For every RELANCE row marked OK for the current execution gintIDEXE, stores that row's
    ''' SEQUENCE plus one into the OPERATION row with the same operation name and server. For
    ''' example, SEQUENCE 41 is written as '42'.
    ''' </summary>
    Public Sub MajSequence()
        Dim Rq As String
        Dim Donnees1 As DataTable
        Dim Donnees2 As DataTable
        Dim i As Integer
        ''Gestioon des rq de reprise. indique que la transaction s'est bien déroulée dans la table Séquence. 

        Rq = "SELECT * FROM RELANCE WHERE OK ='OK' AND IDEXE=" & gintIDEXE & ""
        Donnees1 = BaseDeDonnees.RecupererDonneesBase(Rq, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
        For i = 0 To Donnees1.Rows.Count - 1
            Rq = ""
            ' Resolves the server name to its ID_SERVEUR, doubling single quotes for the SQL
            ' literal. ServeurId stays 0 when no server matches.
            Rq = "SELECT SERVEUR.ID_SERVEUR FROM SERVEUR WHERE SERVEUR.NOM_SERVEUR='" & Donnees1.Rows(i).Item("Nom_Serveur").ToString().Replace("'", "''") & "'"
            Donnees2 = Nothing
            Donnees2 = BaseDeDonnees.RecupererDonneesBase(Rq, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

            Dim ServeurId As Integer = 0
            If Not Donnees2 Is Nothing AndAlso Donnees2.Rows.Count > 0 Then ServeurId = CInt(Donnees2.Rows(0)("ID_SERVEUR"))

            ' When the transmission module's database name is in glstBddSql, the update filters
            ' OPERATION by the ServeurId found above. Otherwise it joins SERVEUR by name inside a
            ' multi-table UPDATE and runs it through the two-argument ExecuterRequete.
            If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
                Rq = ""
                Rq = "UPDATE OPERATION SET OPERATION.SEQUENCE = '" & CInt(Donnees1.Rows(i).Item("SEQUENCE") + 1) & "' WHERE OPERATION.NOM_OPERATION ='" & Donnees1.Rows(i).Item("Nom_Operation").ToString().Replace("'", "''") _
                     & "' AND " & "OPERATION.ID_SERVEUR=" & ServeurId.ToString & ";"
                BaseDeDonnees.ExecuterRequete(Rq, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
            Else
                Rq = ""
                Rq = "UPDATE OPERATION,SERVEUR SET OPERATION.SEQUENCE = '" & CInt(Donnees1.Rows(i).Item("SEQUENCE") + 1) & "' WHERE OPERATION.NOM_OPERATION ='" & Donnees1.Rows(i).Item("Nom_Operation").ToString().Replace("'", "''") _
                     & "' AND " & "SERVEUR.NOM_SERVEUR ='" & Donnees1.Rows(i).Item("Nom_Serveur").ToString().Replace("'", "''") & "' AND " _
                     & "SERVEUR.ID_SERVEUR = OPERATION.ID_SERVEUR;"
                ExecuterRequete(Rq, "")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True when the file was rewritten with its forbidden characters replaced. It also
    ''' returns True for XML or non-CFONB files, which are left untouched. A CFONB file with no
    ''' forbidden character returns False, as does any error.
    ''' </summary>
    Public Function Filtrage_Fichier_Deprecated(ByVal Fic_source As String) As Boolean
        ' Fonction de filtrage des fichiers à destination de transpac
        ' Remplace les caractères interdits par des espaces

        Dim FileSource As IO.FileStream = Nothing
        Dim FileTemp As IO.FileStream = Nothing

        Try
            If isXML(Fic_source) Then
                Return True
            End If

            If Not isCFONB(Fic_source) Then
                Return True
            End If

            Dim dateD = Now
            Dim buffer_size = 100000

            FileSource = New IO.FileStream(Fic_source, IO.FileMode.Open, IO.FileAccess.Read)
            FileTemp = New IO.FileStream(Fic_source & ".tmp", IO.FileMode.Create)
            Dim rgx As New Regex("[^A-Za-z0-9+ /\.\-\*\r\n\)\(]")

            ' The chunk count is the ceiling of length over buffer size: 250000 bytes give
            ' Int(2.5) + 1 = 3 chunks of 100000, 100000 and 50000. An empty file that reaches this
            ' point gives 0 chunks, so nothing is flagged and the temp file is deleted.
            Dim nbreFois As Integer = Int(FileSource.Length / buffer_size) + IIf(FileSource.Length Mod buffer_size = 0, 0, 1)
            Dim caractereLIgneFichier As Boolean = False
            For cpt = 0 To nbreFois - 1
                Dim buf(buffer_size - 1) As Byte
                Dim lec = FileSource.Read(buf, 0, buffer_size)
                If Not lec = buffer_size Then
                    ' The last, shorter chunk is trimmed so that its unused zero bytes are not
                    ' decoded.
                    ReDim Preserve buf(lec - 1)
                End If

                ''Contrôle des caractères si un fichier est rejeté, l'un des caractères analysés dans ce test es interdit  
                If Not caractereLIgneFichier AndAlso Regex.IsMatch(Text.Encoding.Default.GetString(buf), "[^A-Za-z0-9+ /\.\-\*\r\n\)\(]") Then
                    caractereLIgneFichier = True
                End If

                ' Allowed characters are letters, digits, space, CR, LF and + / . - * ( ).
                ' Everything else becomes a space.
                Dim strResult As String = rgx.Replace(Text.Encoding.Default.GetString(buf), " ")
                ' Writes buf.Length bytes of the re-encoded text, which matches the replaced text
                ' only while each character encodes to one byte, as with a single-byte
                ' Encoding.Default.
                FileTemp.Write(System.Text.Encoding.Default.GetBytes(strResult), 0, buf.Length)
            Next

            Dim duree = (Now - dateD).TotalMilliseconds
            Console.WriteLine("temps analyse : " & duree)

            ' Both streams are closed before the source is deleted and replaced, since an open
            ' stream would keep the file in use.
            FileSource.Close()
            FileTemp.Close()

            ' The source is replaced only when a forbidden character was seen; otherwise the
            ' identical copy is discarded.
            If caractereLIgneFichier Then
                IO.File.Delete(Fic_source)
                IO.File.Move(Fic_source & ".tmp", Fic_source)
            Else
                IO.File.Delete(Fic_source & ".tmp")
            End If

            Return caractereLIgneFichier

        Catch ex As Exception
            GestionLogs.Ecrit_Log_Exception("Filtrage du fichier" & ex.Message)
            ' On any failure, the streams are closed and the partial .tmp file is removed before
            ' False is returned.
            If Not IsNothing(FileSource) Then FileSource.Close()
            If Not IsNothing(FileTemp) Then FileTemp.Close()
            If IO.File.Exists(Fic_source & ".tmp") Then IO.File.Delete(Fic_source & ".tmp")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites Fic_source as uppercase lines of Longueur characters, dropping its CR and LF
    ''' characters and using Fic_cible as the work file. Fic_cible is opened for Append, so anything
    ''' it already holds ends up before the new lines in the result.
    ''' </summary>
    Private Sub TraitementFichierVCOMEdifact(ByVal Fic_source As String, ByVal Fic_cible As String, ByVal Longueur As Integer)
        Dim ligne As String = ""
        Dim carac As String = Space(1)
        Dim LienDepart As Integer = 0

        Dim indice As Integer = 1
        Dim DescSource As Integer = FreeFile()
        FileOpen(DescSource, Fic_source, OpenMode.Binary)

        Dim DescCible As Integer = FreeFile()
        FileOpen(DescCible, Fic_cible, OpenMode.Append)

        While Not EOF(DescSource)


            ' In Binary mode, FileGet fills the one-character carac from the 1-based position
            ' indice, so the file is read one character at a time.
            FileGet(DescSource, carac, indice)

            If carac <> vbLf And carac <> vbCr Then

                ligne = ligne & UCase(carac)

            End If


            ' Emits fixed-length lines without CR/LF. A trailing fragment shorter than Longueur is
            ' written as a last, shorter line; e.g. 200 characters with Longueur 80 give two lines
            ' of 80 and one of 40.
            If (Longueur = Len(ligne)) Then

                PrintLine(DescCible, ligne)
                LienDepart = LienDepart + 1
                ligne = ""
            End If

            indice = indice + 1
        End While

        If Len(ligne) > 0 Then
            PrintLine(DescCible, ligne)
            LienDepart = LienDepart + 1
        End If

        ' Both files are closed before FileCopy so that every printed line is on disk. The copy
        ' then overwrites the source, and the work file is deleted.
        FileClose(DescCible)

        FileClose(DescSource)

        FileCopy(Fic_cible, Fic_source)
        Kill(Fic_cible)

    End Sub

End Module
