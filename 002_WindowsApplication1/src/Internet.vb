' Runs a file exchange with a web gateway over plain HTTP GET requests, where every parameter and
' each chunk of upload data travels in the query string. PIE drives the sequence: it obtains a
' client id if none is stored, opens a connection that returns a transaction number, then either
' uploads the file in chunks and polls for completion or polls and then downloads, and always
' closes with a disconnection call once a transaction exists. Progress text is written into the
' shared clsDonneesUtilisateurCommunication object and pushed to the dialog through its background
' worker's ReportProgress, while the InterruptionUser and Interruption_Utilisateur flags let the
' user stop loops. The module also holds the EBICS and IP entry points, the HTTP and logging
' helpers, and proxy and TLS setup that change process-wide defaults for later requests.
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports Microsoft.Win32
Imports Xceed.Zip
Imports WindowsApplication1.Teletrans
Imports DevExpress.XtraEditors
Imports TurboDLL.General

Module Internet

    Public LoginProxy, PasswordProxy As String
    ''' <summary>
    ''' Reset to 0 by PIE at the start of each run; PIE stops before connecting and Info stops
    ''' polling when it equals 1.
    ''' </summary>
    Public InterruptionUser As Int16

    Public Resultat_Internet As String

    ''' <summary>
    ''' Only whether this is Nothing matters here: DownloadUrl reports the file size only when a
    ''' label has been assigned.
    ''' </summary>
    Public LblTailleFichierInternet As Label = Nothing

    'Table d'attribution de numéro de série
    '--------------------------------------
    Function Attribution_id_client(ByVal ServeurWeb As String, ByVal Num_Serie As String, ByVal num_serie_pie As String) As String
        ' Asks the gateway for a client id. A numeric reply is the new id; every path returns the
        ' raw reply, except a "message=" reply, which is shown to the user and replaced by
        ' "ERREUR_Attribution" so that PIE's IsNumeric test fails.
        Dim strURL, Reponse As String

        strURL = ServeurWeb & _
                 "/attribution.php?num_serie=" & Num_Serie & _
                 "&num_serie_pie=" & num_serie_pie

        Ecrit_Log("--> " & strURL)

        Dim FormDialogCommunication As FormDialogCommunication
        FormDialogCommunication = FrmDialogCommunication
        Communication.MyNotification(0, 10001, -1, "Attribution du numéro de série ")
        Reponse = OpenUrl(strURL)
        If IsNumeric(Reponse) Then
            Communication.MyNotification(0, 10001, 0, "... OK")
            Attribution_id_client = Reponse
        ElseIf InStr(Reponse, "message=") <> 0 Then
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, "Vous n'êtes pas habilité à utiliser la passerelle")
            ' The message text follows the prefix, so the first eight characters, the length of
            ' "message=", are dropped.
            FormDialogCommunication.AlerteFormDialog(Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8))
            Reponse = "ERREUR_Attribution"
            Attribution_id_client = Reponse
        ElseIf Reponse = "ERREUR_Attribution" Then
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, "Vous n'êtes pas habilité à utiliser la passerelle")
            Attribution_id_client = Reponse
        Else
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, "Problème lors de la demande d'attribution")
            Communication.MyNotification(0, 10001, -1, "Veuillez relancer la connexion")
            Attribution_id_client = Reponse
        End If
        ' The result is always the final Reponse, so the branches above only differ in what they
        ' notify and show.
        Attribution_id_client = Reponse
        FormDialogCommunication = Nothing
        Ecrit_Log("<-- " & Reponse)
    End Function

    'Demande de connexion au serveur Web
    '-----------------------------------
    Function Connexion(ByVal ServeurWeb As String, ByVal Id_Client As String, _
                       ByVal Num_Serie As String, ByVal num_serie_pie As String, _
                       ByVal carteparam As String, ByRef Sens As String, _
                       ByRef tailleenreg As String, ByRef serveurTPC As String, _
                       ByRef NUI As String) As String
        ' Opens a transaction on the gateway. A numeric reply is the transaction number that later
        ' upload, download, polling and disconnection calls must pass back; an empty reply becomes
        ' "ERREUR_CONNEXION", as does a "message=" reply after it is shown, and any other text is
        ' returned unchanged. PIE treats every non-numeric result as failure.
        Dim strURL, Reponse As String


        ' Values go into the query string without escaping, so callers must keep them free of
        ' characters that split a query, such as '&'.
        strURL = ServeurWeb & _
                 "/connexion.php?num_serie=" & Num_Serie & _
                 "&num_serie_pie=" & num_serie_pie & _
                 "&id_client=" & Id_Client & _
                 "&carteparam=" & carteparam & _
                 "&sens=" & Sens & _
                 "&tailleenreg=" & tailleenreg & _
                 "&serveur=" & serveurTPC & _
                 "&nui=" & NUI

        Ecrit_Log("--> " & strURL)

        Communication.MyNotification(0, 10001, -1, "Connexion à la passerelle")
        clsDonneesUtilisateurCommunication.TextLabel1 = "Connexion à la passerelle"
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)

        Reponse = OpenUrl(strURL)
        ' IsNumeric on a reply that OpenUrl has already formatted: for example "4521" is accepted,
        ' while an error text such as "Erreur Internet : ..." is not.
        If IsNumeric(Reponse) Then
            Communication.MyNotification(0, 10001, 0, "... OK")
            Connexion = Reponse
        ElseIf Reponse = "" Then
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, "Problème lors de la connexion")
            Connexion = "ERREUR_CONNEXION"
        ElseIf InStr(Reponse, "message=") <> 0 Then
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, "Problème lors de la connexion")
            FrmDialogCommunication.AlerteFormDialog(Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8))
            Reponse = "ERREUR_CONNEXION"
            Connexion = Reponse
        Else
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, "Problème lors de la connexion")
            Connexion = Reponse
        End If
        Ecrit_Log("<-- " & Reponse)
    End Function

    'Envoi d'un fichier à la banque vers le serveur Web
    '--------------------------------------------------
    Function EnvoiFichier(ByVal AdresseWeb As String, ByVal Id_Client As String, _
                          ByVal Num_Transaction As String, ByVal NomFichier As String) As String
        ' Uploads a file as a series of GET requests, one per fixed-size frame, and requires the
        ' reply "OKFICHIER" for each. After the last frame it sends "finfichier=OK" and returns
        ' the server's answer to that. "ABORT_USER" is returned at once when the user stops a read
        ' in OpenUrl; any other unexpected frame reply ends the loop and yields "ERREUR_FICHIER".
        Dim strURL, Reponse As String
        Dim donneesfichier, donnees As String
        Dim Cpt_trame As Int16
        Dim NumFichier As Integer
        Dim LongFichier As Integer
        Dim progress_bar As Int32
        Dim pourcentage As Int32

        ' Frame size in bytes; it also drives the percentage shown during the upload.
        Const cstlngTailleTampon = 1892

        Reponse = ""
        donneesfichier = New String(" ", cstlngTailleTampon)
        donnees = New String(" ", cstlngTailleTampon)
        Dim strURLTrame As String

        Dim BlnEnvoiFichierZip As Boolean = False

        strURL = AdresseWeb & _
                 "/upload.php?num_transaction=" & Num_Transaction & _
                 "&id_client=" & Id_Client

        Ecrit_Log("--> " & strURL)

        ' Frame counter starts at 1 so the first progress report already counts the frame about to
        ' be sent.
        Cpt_trame = 1

        NomFichier = RTrim(NomFichier)
        clsDonneesUtilisateurCommunication.TextLabel1 = "Envoi du fichier " & System.IO.Path.GetFileName(NomFichier)
        clsDonneesUtilisateurCommunication.TextLblMessage = "Envoi vers la passerelle"
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
        Communication.MyNotification(0, 10001, -1, "Envoi du fichier " & NomFichier)

        'Traitement pour déterminer si le fichier doit être envoyé en ZIP
        BlnEnvoiFichierZip = ActivationZip(NomFichier)
        ' When zipping is enabled, ActivationZip has written a hex-text copy next to the file;
        ' that copy is sent instead and the server is told through mode_zip. If ActivationZip
        ' fails it returns False and the original file is sent.
        If BlnEnvoiFichierZip = True Then
            NomFichier = NomFichier & ".zip"
            strURL = strURL & "&mode_zip=true"
        End If

        NumFichier = FreeFile()
        FileOpen(NumFichier, NomFichier, OpenMode.Binary)
        LongFichier = FileLen(NomFichier)
        ' An empty file never enters the loop, so Reponse stays "" and the code goes straight to
        ' the "finfichier=OK" request below.
        Do While Not EOF(NumFichier)
            progress_bar = Cpt_trame
            ' Percentage of the file covered after this frame. For a 9460-byte file, frame 1 gives
            ' 1892*100*1/9460 = 20 and frame 5 gives 100; for a 2000-byte file, frame 2 gives
            ' 189.2, which is capped to 100.
            pourcentage = (cstlngTailleTampon * 100 * progress_bar / LongFichier)
            If pourcentage > 100 Then
                pourcentage = 100
            End If
            clsDonneesUtilisateurCommunication.TextNBEnregistrements = pourcentage & " %"
            FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
            ' DoEvents lets the dialog repaint and a cancel click register between frames.
            System.Windows.Forms.Application.DoEvents()

            ' Recupere 1892 octets du fichier 
            FileGet(NumFichier, donnees, , False)
            ' Met les octets au format externe
            donneesfichier = Replace(donnees, vbCrLf, "@@")
            donneesfichier = Replace(donnees, vbLf, "@@")
            ' Spaces, apostrophes and ampersands all map to the same '|' character and '+' maps to
            ' '~' before the whole frame is percent-escaped.
            donneesfichier = Replace(donneesfichier, " ", "|")
            donneesfichier = Replace(donneesfichier, "'", "|")
            donneesfichier = Replace(donneesfichier, "&", "|")
            donneesfichier = Replace(donneesfichier, "+", "~")

            ' Envoi par HTTP
            strURLTrame = strURL & "&donneesfichier=" & Uri.EscapeDataString(donneesfichier)

            Reponse = OpenUrl(strURLTrame)

            ' On a user abort the file is closed and the temporary zip copy removed before
            ' returning, since the normal cleanup below is skipped.
            If Reponse = "ABORT_USER" Then
                FileClose(NumFichier)
                If BlnEnvoiFichierZip = True Then
                    Kill(NomFichier)
                End If
                Return Reponse
            Else
                ' Anything other than "OKFICHIER", including an OpenUrl error text, stops the
                ' upload after a message box.
                If Reponse <> "OKFICHIER" Then
                    XtraMessageBox.Show("erreur lors de l'envoi du fichier", "Télétransmission")
                    Reponse = "ERREUR_FICHIER"
                    Exit Do
                End If
            End If
            Cpt_trame = Cpt_trame + 1
        Loop

        FileClose(NumFichier)

        ' The hex zip copy exists only for sending and is removed on every path that reaches this
        ' point.
        If BlnEnvoiFichierZip = True Then
            Kill(NomFichier)
        End If

        clsDonneesUtilisateurCommunication.TextNBEnregistrements = ""
        clsDonneesUtilisateurCommunication.TextLblMessage = ""
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
        System.Windows.Forms.Application.DoEvents()

        Ecrit_Log("<-- " & Reponse)
        If InStr(Reponse, "message=") <> 0 Then
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8))
            Reponse = Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8)
            DevExpress.XtraEditors.XtraMessageBox.Show(Reponse, "Télétransmission")
            Return "ERREUR_FICHIER"
        ElseIf Reponse <> "ERREUR_FICHIER" Then
            Communication.MyNotification(0, 10001, 0, "... OK")
            strURLTrame = strURL & "&finfichier=OK"
            Reponse = OpenUrl(strURLTrame)
            Return Reponse
        Else
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, "L'envoi du fichier a echoué. Veuillez relancer la comunication")
            Return "ERREUR_FICHIER"
        End If
    End Function

    'Reception d'un fichier de la banque depuis le serveur Web
    '---------------------------------------------------------
    Function ReceptionFichier(ByVal AdresseWeb As String, ByVal Id_Client As String, _
                              ByVal Num_Transaction As String, ByVal NomFichier As String) As String
        ' Downloads the transaction's file straight to NomFichier through DownloadUrl and returns
        ' "OK" or "ERREUR_FICHIER". The reason for a failure is written only to the log by
        ' DownloadUrl.
        Dim strURL, Reponse As String
        Dim retcode As Boolean = True
        Dim NumFichier As Integer

        NumFichier = FreeFile()

        strURL = AdresseWeb & _
                 "/download.php?num_transaction=" & Num_Transaction & _
                 "&id_client=" & Id_Client

        Ecrit_Log("--> " & strURL)

        clsDonneesUtilisateurCommunication.TextLabel1 = Traduire("Reception du fichier") & " " & System.IO.Path.GetFileName(Trim(NomFichier))
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
        Communication.MyNotification(0, 10001, -1, "Réception du fichier " & Trim(NomFichier) & " ")
        ' DownloadUrl deletes any existing file of this name before writing, so a failed download
        ' leaves no earlier copy behind.
        retcode = DownloadUrl(strURL, Trim(NomFichier))
        If retcode = True Then
            Reponse = "OK"
        Else
            Reponse = "ERREUR_FICHIER"
        End If
        Ecrit_Log("<-- " & Reponse)
        If InStr(Reponse, "message=") <> 0 Then
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8))
            Reponse = Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8)
            DevExpress.XtraEditors.XtraMessageBox.Show(Reponse, "Télétransmission")
            ReceptionFichier = "ERREUR_FICHIER"
        ElseIf Reponse <> "ERREUR_FICHIER" Then
            ' The dialog label is set here but only pushed to the dialog by the ReportProgress
            ' call at the end of the function.
            Communication.MyNotification(0, 10001, -1, "Fin de la réception du fichier " & NomFichier)
            Communication.MyNotification(0, 10001, 0, "... OK")
            clsDonneesUtilisateurCommunication.TextLabel1 = "Fin de la réception du fichier " & NomFichier

            ReceptionFichier = Reponse
        Else
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, "La réception du fichier a echoué. Veuillez relancer la comunication")
            ReceptionFichier = "ERREUR_FICHIER"
        End If
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
    End Function

    'Déconnexion de comunication
    '---------------------------
    Function Deconnexion(ByVal AdresseWeb As String, ByVal Id_Client As String, _
                              ByVal Num_Transaction As String, _
                              ByVal Code_Retour As String, ByVal Sens As String, _
                              ByVal Taille_Fichier As String) As String
        ' Closes the transaction, sending Code_Retour as the "reponse" parameter so the server
        ' learns how the exchange ended. Only the exact reply "OKdeconnexion" counts as success;
        ' any other reply becomes "erreur_deconnexion".
        Dim strURL, Reponse As String

        clsDonneesUtilisateurCommunication.TextLabel1 = "Deconnexion du serveur"
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)

        Communication.MyNotification(0, 10001, -1, "Deconnexion du serveur ")

        strURL = AdresseWeb & _
                 "/deconnexion.php?num_transaction=" & Num_Transaction & _
                 "&id_client=" & Id_Client & _
                 "&sens=" & Sens & _
                 "&reponse=" & Code_Retour

        Ecrit_Log("--> " & strURL)


        Reponse = OpenUrl(strURL)
        If Reponse = "OKdeconnexion" Then
            Communication.MyNotification(0, 10001, 0, "... OK")
            Deconnexion = "OKdeconnexion"
        Else
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, "Problème lors de la deconnexion")
            Deconnexion = "erreur_deconnexion"
        End If
        Ecrit_Log("<-- " & Reponse)
    End Function

    'Demande l'état du fichier au serveur Web
    '----------------------------------------
    Function Info(ByVal AdresseWeb As String, ByVal Id_Client As String, _
                  ByVal Num_Transaction As String, ByVal Sens As String) As String
        ' Polls the gateway until it reports the transaction's file as ready with "OK", the user
        ' stops, an error text arrives, or a configured delay runs out. It returns "OK",
        ' "ABORT_USER", the error text, or "TIMEOUT". For a download it also refreshes the
        ' expected record count on each pass through InfoFichier.
        Dim strURL, Reponse As String
        Dim strInterval As String
        Dim dateFin As Date

        Reponse = ""

        strURL = AdresseWeb & _
             "/infos.php?id_client=" & Id_Client & _
             "&num_transaction=" & Num_Transaction & _
             "&sens=" & Sens

        Ecrit_Log("--> " & strURL)

        If Sens = "ALLER" Then
            clsDonneesUtilisateurCommunication.TextLabel1 = ("Envoi du fichier vers le serveur bancaire") & ".... " & "En cours"
            Communication.MyNotification(0, 10001, -1, "Envoi du fichier vers le serveur bancaire ")
            clsDonneesUtilisateurCommunication.TextLblMessage = ""
            clsDonneesUtilisateurCommunication.TextNBEnregistrements = ""
        ElseIf Sens = "RETOUR" Then
            Communication.MyNotification(0, 10001, -1, "Réception du fichier depuis le serveur bancaire" & ".... ")
            clsDonneesUtilisateurCommunication.TextLabel1 = "Réception du fichier depuis le serveur bancaire" & ".... " & "En cours"
        End If
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)

        ' Delay in seconds read from the INI file, 600 when the key is missing.
        strInterval = LireFichierINI(IniFile, "INTERNET", "DelaiAttente", "600")

        ' The string is converted implicitly to a number of seconds; a non-numeric value would
        ' raise an error here.
        dateFin = Now.AddSeconds(strInterval)

        Do While Now < dateFin
            System.Windows.Forms.Application.DoEvents()
            If InterruptionUser = 1 Then
                Info = "ABORT_USER"
                Exit Do
            End If

            ' Only downloads need the size update; uploads go straight to the status query.
            If Sens = "RETOUR" Then
                InfoFichier(AdresseWeb, Id_Client, Num_Transaction)
            End If

            ' An empty reply means "not ready yet": it falls through to the DoEvents branch and
            ' the loop queries again at once, with no pause between requests.
            Reponse = OpenUrl(strURL)
            If Reponse = "OK" Then
                Communication.MyNotification(0, 10001, 0, "... OK")
                Info = Reponse

                Ecrit_Log("<-- " & Reponse)
                Exit Do
            ElseIf InStr(Reponse, "message=") <> 0 Then
                Communication.MyNotification(0, 10001, 0, "... Erreur")
                Communication.MyNotification(0, 10001, -1, Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8))
                Reponse = Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8)
                MsgBox(Reponse)

                clsDonneesUtilisateurCommunication.TextLabel1 = Reponse
                FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
                System.Windows.Forms.Application.DoEvents()

                Info = Reponse

                Ecrit_Log("<-- " & Reponse)
                Exit Function
            ElseIf Reponse <> "" Then
                Communication.MyNotification(0, 10001, 0, "... Erreur")
                Communication.MyNotification(0, 10001, -1, Reponse)
                Communication.MyNotification(0, 10001, -1, "Veuillez relancer la communication")

                clsDonneesUtilisateurCommunication.TextLabel1 = Reponse
                FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
                System.Windows.Forms.Application.DoEvents()

                Info = Reponse

                Ecrit_Log("<-- " & Reponse)
                Exit Function
            Else
                System.Windows.Forms.Application.DoEvents()
            End If
        Loop

        ' True only when the loop ran out of time; after "ABORT_USER" or "OK" the deadline has not
        ' passed, so those results are kept.
        If Now > dateFin Then
            Communication.MyNotification(0, 10001, 0, "... Délai expiré")
            Communication.MyNotification(0, 10001, -1, "Le délai de connexion a expiré")
            Communication.MyNotification(0, 10001, -1, "Veuillez relancer la communication")

            clsDonneesUtilisateurCommunication.TextLabel1 = Reponse
            FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
            System.Windows.Forms.Application.DoEvents()

            Info = "TIMEOUT"

            Ecrit_Log("<-- " & Reponse)
        End If
    End Function

    'Lancement de la communication
    '-----------------------------
    Function PIE(ByVal Operation_en_cours As Communication.TOperation) As String
        ' Runs one complete gateway exchange for an operation and returns a status string. The
        ' order is: client id, connection, transfer in the direction given by the parameter card,
        ' then disconnection. Every early failure jumps to Fin_Pie, which skips the disconnection.
        ' The result is an interruption text, the attribution failure text, or the last
        ' Code_Retour.
        Dim AdresseWeb As String
        Dim Num_serie_PIE As String
        Dim Num_serie_E As String
        Dim ID_Client As String
        Dim Code_Retour As String
        Dim NumTrans As String
        Dim Carte_parametre As String
        Dim Adresse_Mini_Telex As String
        Dim NomFichier As String
        Dim Sens As String
        'Taille des enregistrements à traiter
        Dim TailleEnreg As String
        Dim TailleFichier As Long

        Dim Reponse As String

        ' Gateway address, client id and serial numbers come from INI files; an empty ID_client
        ' triggers attribution below.
        AdresseWeb = LireFichierINI(General.IniFile, "INTERNET", "AdresseWeb", "")
        Num_serie_E = LireFichierINI(Application.StartupPath + "\BPEURO.MOD", "IDENTIFICATION", "Cle", "")
        ID_Client = LireFichierINI(General.IniFile, "INTERNET", "ID_client", "")
        Num_serie_PIE = LireFichierINI(General.IniFile, "INTERNET", "Num_Serie_PIE", "")

        Code_Retour = ""
        ' Clears any abort flag left over from an earlier run before anything can test it.
        InterruptionUser = 0

        clsDonneesUtilisateurCommunication.TextLabel1 = "Connexion à la passerelle Internet"
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
        Dim tmp_valeur As Integer

        tmp_valeur = 0


        ' The id obtained on the first run is written back to the INI file, so later runs skip
        ' attribution.
        If ID_Client = "" Then
            Code_Retour = Attribution_id_client(AdresseWeb, Num_serie_E, Num_serie_PIE)
            If IsNumeric(Code_Retour) Then
                ID_Client = Code_Retour
                EcrireFichierINI(General.IniFile, "INTERNET", "Id_client", ID_Client)
            Else
                ' tmp_valeur marks attribution failure so Fin_Pie can return its dedicated text.
                tmp_valeur = 1
                GoTo Fin_Pie
            End If
        End If

        If InterruptionUser = 1 Then
            GoTo Fin_Pie
        End If

        clsDonneesUtilisateurCommunication.EnableBtnAnnuler = True
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
        Application.DoEvents()

        With Operation_en_cours

            ' The first character of the parameter card gives the direction: "A" means upload,
            ' anything else means download.
            If Left(.CarteParametre, 1) = "A" Then
                Sens = "ALLER"
            Else
                Sens = "RETOUR"
            End If

            ' Characters 5 to 8 of the card are the record size; for "A0010120X" this yields
            ' "0120".
            TailleEnreg = Mid(.CarteParametre, 5, 4)

            Carte_parametre = .CarteParametre
            Adresse_Mini_Telex = .AdresseTranspac
            If Not .DonneesComplementaire = "" Then
                ' The extra data is appended to the address passed to Connexion unescaped, so this
                ' pair must not reach the query as a raw '&', which would start a new parameter.
                .DonneesComplementaire = Replace(.DonneesComplementaire, "&H", "éH")
                Adresse_Mini_Telex = .AdresseTranspac & "D" & .DonneesComplementaire
            End If
            NomFichier = .Fichier

        End With

        ' The empty last argument sends an empty "nui" parameter.
        Code_Retour = Connexion(AdresseWeb, ID_Client, _
                                Num_serie_E, Num_serie_PIE, _
                                Carte_parametre, Sens, TailleEnreg, _
                                Adresse_Mini_Telex, "")

        ' A numeric result is the transaction number used by every later call; without it there is
        ' nothing to disconnect.
        If IsNumeric(Code_Retour) Then
            NumTrans = Code_Retour
        Else
            GoTo Fin_Pie
        End If

        ' Upload: the completion poll runs only when the upload did not return "ERREUR_FICHIER";
        ' otherwise that value goes on to Deconnexion as the return code.
        If Sens = "ALLER" Then
            Code_Retour = EnvoiFichier(AdresseWeb, ID_Client, _
                                          NumTrans, NomFichier)

            clsDonneesUtilisateurCommunication.TextLblMessage = "Envoi vers la passerelle "
            clsDonneesUtilisateurCommunication.TextNBEnregistrements = 0
            FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
            System.Windows.Forms.Application.DoEvents()

            If Code_Retour <> "ERREUR_FICHIER" Then
                Code_Retour = Info(AdresseWeb, ID_Client, NumTrans, Sens)
            End If
        ElseIf Sens = "RETOUR" Then

            clsDonneesUtilisateurCommunication.TextLblMessage = "Nombre d'enregistrements :"
            clsDonneesUtilisateurCommunication.TextNBEnregistrements = 0
            FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
            System.Windows.Forms.Application.DoEvents()


            ' Download: the file is fetched only after the poll reports "OK"; any other poll
            ' result becomes the return code.
            Code_Retour = Info(AdresseWeb, ID_Client, NumTrans, Sens)
            If Code_Retour = "OK" Then
                Code_Retour = ReceptionFichier(AdresseWeb, ID_Client, NumTrans, NomFichier)
            End If
        End If

        ' The size is measured after the transfer and passed to Deconnexion; it is 0 when the file
        ' does not exist.
        If Dir(NomFichier) <> "" Then
            TailleFichier = FileLen(NomFichier)
        Else
            TailleFichier = 0
        End If
        'Deconnexion serveur
        Reponse = Deconnexion(AdresseWeb, ID_Client, NumTrans, Code_Retour, Sens, TailleFichier)
' Result precedence: a user interruption wins, then attribution failure, then whatever code the
' exchange ended with. The doubled quotes match the quote doubling done by Formatage_Reponse_Web
' and the text compared by the callers below.
Fin_Pie:

        If Communication.Interruption_Utilisateur Then
            If gstrCauseArret Is Nothing Then
                PIE = ("Interruption par l''utilisateur")
            Else
                PIE = gstrCauseArret
            End If
        ElseIf tmp_valeur = 1 Then
            PIE = "Problème lors de l''enregistrement"
        Else
            PIE = Code_Retour
        End If
    End Function

    'Information sur la taille d'un fichier à recevoir
    '-------------------------------------------------
    Sub InfoFichier(ByVal AdresseWeb As String, ByVal Id_Client As String, ByVal Num_Transaction As String)

        ' Asks the server for the size of the file awaiting download and shows it as a record
        ' count; a "message=" reply is shown to the user, and any other reply is ignored.
        Dim strURL, Reponse As String

        strURL = AdresseWeb & _
                 "/infofichier.php?id_client=" & Id_Client & "&num_transaction=" & Num_Transaction

        Reponse = OpenUrl(strURL)
        If IsNumeric(Reponse) Then
            ' The numeric reply is divided by 120 and rounded by CInt; a reply of 1200 shows 10.
            clsDonneesUtilisateurCommunication.TextNBEnregistrements = CInt(Reponse / 120)
            FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
            System.Windows.Forms.Application.DoEvents()
        ElseIf InStr(Reponse, "message=") <> 0 Then
            Communication.MyNotification(0, 10001, 0, "... Erreur")
            Communication.MyNotification(0, 10001, -1, Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8))
            Reponse = Microsoft.VisualBasic.Right(Reponse, Len(Reponse) - 8)
            DevExpress.XtraEditors.XtraMessageBox.Show(Reponse, "Télétransmission")
        End If
    End Sub

    ''' <summary>
    ''' Appends a time-stamped line to the communication trace file in GPathLogCommunication. On
    ''' Error Resume Next makes any failure, such as a missing folder, silently skip the write, so
    ''' logging never interrupts an exchange.
    ''' </summary>
    Public Sub Ecrit_Log(ByRef Msg As String)
        On Error Resume Next
        Dim fichier As Object

        Dim nomFichier As String = System.IO.Path.Combine(GPathLogCommunication, "trace_Turbo_Teletransmission.txt")
        fichier = FreeFile()
        FileOpen(fichier, nomFichier, OpenMode.Append)
        PrintLine(fichier, Now & " " & Msg)
        FileClose(fichier)
    End Sub

    'Requête HTTP
    '------------
    Function OpenUrl(ByVal strURL As String) As String
        ' Performs one GET request and returns the body text after Formatage_Reponse_Web. Failures
        ' are not raised: they come back as formatted "Erreur Internet" texts, with a specific
        ' text for proxy authentication (407) and not-found (404) errors. A user stop during the
        ' read returns "ABORT_USER" unformatted.
        Dim IsOk As Boolean = False
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim fluxReponse As Stream = Nothing

        Dim buffer(999) As Byte
        Dim reponse_web As String = ""

        Dim count, i As Integer
        Dim myEx As WebException
        Dim msg As String

        Try
            request = WebRequest.Create(strURL)
            response = request.GetResponse()
            fluxReponse = response.GetResponseStream()
            Do
                ' Checked between blocks, so a stop takes effect during a long read; Finally still
                ' closes the stream and response.
                If Interruption_Utilisateur Then
                    Return "ABORT_USER"
                End If

                ' Reads up to 1000 bytes per pass; the loop ends when Read returns 0, which
                ' converts to False.
                count = fluxReponse.Read(buffer, 0, 1000)

                For i = 0 To count - 1
                    ' Each byte is converted on its own with Chr, so a multi-byte character in the
                    ' reply is not decoded as a single character.
                    reponse_web = reponse_web + Chr(buffer(i))
                Next i

                System.Windows.Forms.Application.DoEvents()
            Loop While count
            IsOk = True
            fluxReponse.Close()
            response.Close()
        Catch ex As WebException
            myEx = ex

            ' The status code is found by searching the exception message text for "407" or "404".
            If InStr(myEx.Message, "407") <> 0 Then
                msg = "Open URL WebException : " & myEx.Message
                Ecrit_Log(msg)
                Return Formatage_Reponse_Web("Erreur Internet : Connexion impossible vers le serveur. " & vbCrLf & "Veuillez vérifier vos paramètres proxy.")
            ElseIf InStr(myEx.Message, "404") <> 0 Then
                msg = "Open URL WebException : " & myEx.Message
                Ecrit_Log(msg)
                Return Formatage_Reponse_Web("Erreur Internet : La page demandée est introuvable. Veuillez vérifier votre connexion Internet.")
            Else
                msg = "Open URL WebException : " & myEx.Message
                Ecrit_Log(msg)
                Return Formatage_Reponse_Web("Erreur Internet : Connexion impossible vers le serveur. " & vbCrLf & vbCrLf & "Message d'erreur : " & vbCrLf & myEx.Message)
            End If
        Catch ex As Exception
            msg = "Open URL Exception : " & ex.Message
            Ecrit_Log(msg)
            Return Formatage_Reponse_Web("Erreur Internet : Connexion impossible vers le serveur. " & vbCrLf & vbCrLf & "Message d'erreur : " & vbCrLf & ex.Message)
        Finally
            ' Closing here covers the exception paths; on success the stream and response were
            ' already closed above.
            If fluxReponse IsNot Nothing Then fluxReponse.Close()
            If response IsNot Nothing Then response.Close()
        End Try

        ' Success path: long replies are cut and quotes doubled before callers compare the text.
        Return Formatage_Reponse_Web(reponse_web)

    End Function

    ''' <summary>
    ''' Streams a GET response into Filename and returns True only when the whole body has been
    ''' written. Web and other exceptions are logged and return False. A user stop during the read
    ''' calls FermetureProgramme instead of returning.
    ''' </summary>
    Function DownloadUrl(ByVal sURL As String, ByVal Filename As String) As Boolean
        Dim IsOk As Boolean = False

        ' Any earlier file is removed first, so on failure the path holds at most a partial
        ' download.
        If Dir(Filename) <> "" Then Kill(Filename)

        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim fluxReponse As Stream = Nothing

        ' Created before the Try, so an error opening the file propagates to the caller instead of
        ' returning False.
        Dim File1 As New System.IO.FileStream(Filename, FileMode.Create)
        Dim Buffer(999) As Byte


        Dim count As Integer
        Dim myEx As WebException
        Dim msg As String

        Try

            request = WebRequest.Create(sURL)

            ' Asks intermediate caches not to serve a stored copy of the file.
            request.Headers.Set("Cache-Control", "no-cache")

            response = request.GetResponse()
            fluxReponse = request.GetResponse().GetResponseStream()


            If Not LblTailleFichierInternet Is Nothing Then
                ' ContentLength in bytes divided by 1000 and truncated; 25600 bytes shows "25Ko".
                clsDonneesUtilisateurCommunication.TextLblTailleFichier = "Taille du fichier : " & Int(response.ContentLength / 1000) & "Ko"
                FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
            End If

            System.Windows.Forms.Application.DoEvents()

            Do
                If Interruption_Utilisateur = True Then
                    General.FermetureProgramme(0)
                End If
                count = fluxReponse.Read(Buffer, 0, 1000)
                ' Writes only the count bytes actually read, so the final short block is not
                ' padded.
                File1.Write(Buffer, 0, count)
            Loop While count

            IsOk = True
            fluxReponse.Close()
            File1.Close()
        Catch ex As WebException
            myEx = ex

            If InStr(myEx.Message, "407") <> 0 Then
                msg = "Download URL WebException : " & myEx.Message
                Ecrit_Log(msg)
                Return False
            ElseIf InStr(myEx.Message, "401") <> 0 Then
                msg = "Download URL WebException : " & myEx.Message
                Ecrit_Log(msg)
                Return False
            ElseIf InStr(myEx.Message, "404") <> 0 Then
                msg = "Download URL WebException : " & myEx.Message
                Ecrit_Log(msg)
                Return False
            Else
                msg = "Download URL WebException : " & myEx.Message
                Ecrit_Log(msg)
                Return False
            End If
        Catch ex As Exception
            msg = "Download URL Exception : " & ex.Message
            Ecrit_Log(msg)
            Return False
        Finally
            ' The file stream is closed on every path so the downloaded file is not left locked.
            If fluxReponse IsNot Nothing Then fluxReponse.Close()
            If response IsNot Nothing Then response.Close()
            File1.Close()
        End Try

        Return IsOk
    End Function

    ''' <summary>
    ''' Runs one EBICS order and reports its outcome through the dialog. The background code first
    ''' waits until the dialog has shown its form, then calls EBICS_Main, places a title, text and
    ''' icon in the shared object for the dialog to display, and waits for that message to be
    ''' dismissed. A reply asking for a bank key update triggers an HPB order and, if that succeeds,
    ''' one retry of the original order. The final code goes to UpdateRelance.
    ''' </summary>
    Public Sub Communication_EBICS(ByRef FormEnCours As Form, ByVal Operation As TOperation)
        Dim retEbics As String

        ' The dialog is expected to clear gBlnAttenteForm once it has handled the -3 report; until
        ' then this loop sleeps and pumps messages.
        FrmDialogCommunication.gBlnAttenteForm = True

        FrmDialogCommunication.bgwCommunication.ReportProgress(-3, New Object() {FormEnCours, False, Operation.ClsEBICS.URL})
        Do While FrmDialogCommunication.gBlnAttenteForm = True
            System.Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop

        If Interruption_Utilisateur = True Then
            Exit Sub
        End If

        retEbics = ""

        'traitement pour les envois spécifiques au processus EBICS
        Select Case Operation.ClsEBICS.OrderType
            ' During the initialisation wizard, a successful INI shows a message only when
            ' blnHIAAFaire is False, and a failed INI shows one only when blnINIAFaire is True;
            ' outside the wizard both outcomes always show a message.
            Case OrderTType.INI
                retEbics = Classes_Teletransmission_EBICS.EBICS_Main(Operation)
                If retEbics = "OK" Then
                    If Acces_Donnees.GblnAssistantInitialisation_EBICS = False Then
                        clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Confirmation de reception du certificat de signature")
                        clsDonneesUtilisateurCommunication.MessageBox = Traduire("Le certificat de signature a bien été reçu par la banque." & _
                                                                                     " N'oubliez pas de confirmer votre envoi à la banque pour activer votre compte.")
                        clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Information
                    ElseIf Acces_Donnees.GblnAssistantInitialisation_EBICS = True Then
                        If Classes_Teletransmission_EBICS.blnHIAAFaire(Operation) = False Then
                            clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Confirmation de reception du certificat de signature")
                            clsDonneesUtilisateurCommunication.MessageBox = Traduire("Le certificat de signature a bien été reçu par la banque." & _
                                                                                         " N'oubliez pas de confirmer votre envoi à la banque pour activer votre compte.")
                            clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Information
                        Else
                        End If
                    End If
                Else
                    If Acces_Donnees.GblnAssistantInitialisation_EBICS = False Then
                        clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Probleme lors de l'envoi du certificat de signature")
                        clsDonneesUtilisateurCommunication.MessageBox = Traduire("L'envoi du certificat ne s'est pas déroulé correctement.") & vbCrLf & _
                                                                           Traduire("Message d'erreur : ") & "" & retEbics
                        clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Warning
                    ElseIf Acces_Donnees.GblnAssistantInitialisation_EBICS = True Then
                        If Classes_Teletransmission_EBICS.blnINIAFaire(Operation) = True Then
                            clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Probleme lors de l'envoi du certificat de signature")
                            clsDonneesUtilisateurCommunication.MessageBox = Traduire("L'envoi du certificat ne s'est pas déroulé correctement.") & vbCrLf & _
                                                                           Traduire("Message d'erreur : ") & "" & retEbics
                            clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Warning
                        End If
                    End If
                End If
            ' HIA uses a shorter success text inside the wizard, and its failure message in the
            ' wizard depends on blnHIAAFaire.
            Case OrderTType.HIA
                retEbics = Classes_Teletransmission_EBICS.EBICS_Main(Operation)
                If retEbics = "OK" Then
                    If Acces_Donnees.GblnAssistantInitialisation_EBICS = False Then
                        clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Confirmation de reception des certificats")
                        clsDonneesUtilisateurCommunication.MessageBox = Traduire("Vos certificats d'authentification et de chiffrement ont bien été reçus par la banque." & _
                                                                                     " N'oubliez pas de confirmer votre envoi à la banque pour activer votre compte.")
                        clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Information

                    ElseIf Acces_Donnees.GblnAssistantInitialisation_EBICS = True Then
                        clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Confirmation de reception des certificats")
                        clsDonneesUtilisateurCommunication.MessageBox = Traduire("Vos certificats ont bien été reçus par la banque." & _
                                                                                     " N'oubliez pas de confirmer votre envoi à la banque pour activer votre compte.")
                        clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Information
                    End If
                Else
                    If Acces_Donnees.GblnAssistantInitialisation_EBICS = False Then
                        clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Probleme lors de l'envoi des certificats")
                        clsDonneesUtilisateurCommunication.MessageBox = Traduire("L'envoi des certificats d'authentification et de chiffrement ne s'est pas déroulé correctement.") & vbCrLf & _
                                                                           Traduire("Message d'erreur : ") & "" & retEbics
                        clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Warning

                    ElseIf Acces_Donnees.GblnAssistantInitialisation_EBICS = True Then
                        If Classes_Teletransmission_EBICS.blnHIAAFaire(Operation) = True Then
                            clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Probleme lors de l'envoi des certificats")
                            clsDonneesUtilisateurCommunication.MessageBox = Traduire("L'envoi des certificats d'authentification et de chiffrement ne s'est pas déroulé correctement.") & vbCrLf & _
                                                                           Traduire("Message d'erreur : ") & "" & retEbics
                            clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Warning
                        End If
                    End If
                End If
            Case OrderTType.SPR
                retEbics = Classes_Teletransmission_EBICS.EBICS_Main(Operation)
                If retEbics = "OK" Then
                    clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Confirmation de révocation des certificats")
                    clsDonneesUtilisateurCommunication.MessageBox = Traduire("Vos certificats ont bien été révoqués.")
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Information
                Else
                    clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Problème lors de la révocation des certificats")
                    clsDonneesUtilisateurCommunication.MessageBox = Traduire("Un problème est intervenu lors de la révocation de vos certificats.")
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Warning
                End If
            ' HCA, HCS and PUB share one renewal message pair.
            Case OrderTType.HCA, OrderTType.HCS, OrderTType.PUB
                retEbics = Classes_Teletransmission_EBICS.EBICS_Main(Operation)
                If retEbics = "OK" Then
                    clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Confirmation de renouvellement des certificats")
                    clsDonneesUtilisateurCommunication.MessageBox = Traduire("Vos certificats ont bien été renouvelés.")
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Information
                Else
                    clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Problème lors du renouvellement des certificats")
                    clsDonneesUtilisateurCommunication.MessageBox = Traduire("Un problème est intervenu lors du renouvellement de vos certificats.") & vbCrLf & _
                                                                    Traduire("Message d'erreur : ") & retEbics
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Stop
                End If
            Case OrderTType.HEV
                retEbics = Classes_Teletransmission_EBICS.EBICS_Main(Operation)
                If retEbics = "OK" Then
                    clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Test de connexion EBICS")
                    clsDonneesUtilisateurCommunication.MessageBox = Traduire("Le test de connexion EBICS s'est bien déroulé.")
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Information
                Else
                    clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Test de connexion EBICS")
                    clsDonneesUtilisateurCommunication.MessageBox = Traduire("Un problème est intervenu lors du test de connexion.") & vbCrLf & _
                                                                    Traduire("Message d'erreur : ") & retEbics
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Stop
                End If
            Case OrderTType.HTD, OrderTType.HKD
                retEbics = Classes_Teletransmission_EBICS.EBICS_Main(Operation)
                If retEbics = "OK" Then
                    clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Récupération de l'état des utilisateurs")
                    clsDonneesUtilisateurCommunication.MessageBox = Traduire("La récupération s'est bien déroulée.")
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Information
                Else
                    clsDonneesUtilisateurCommunication.TitleMessageBox = Traduire("Récupération de l'état des utilisateurs")
                    clsDonneesUtilisateurCommunication.MessageBox = Traduire("Un problème est intervenu lors de la récupération.") & vbCrLf & _
                                                                    Traduire("Message d'erreur : ") & retEbics
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Stop
                End If
            Case OrderTType.PTK
                retEbics = Classes_Teletransmission_EBICS.EBICS_Main(Operation)
                If retEbics = "OK" Then
                    clsDonneesUtilisateurCommunication.TitleMessageBox = "Récupération de la log de transmission"
                    clsDonneesUtilisateurCommunication.MessageBox = "La récupération s'est bien déroulée."
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Information
                Else
                    clsDonneesUtilisateurCommunication.TitleMessageBox = "Récupération de la log de transmission"
                    clsDonneesUtilisateurCommunication.MessageBox = "Un problème est intervenu lors de la récupération." & vbCrLf & _
                                                                    "Message d'erreur : " & retEbics
                    clsDonneesUtilisateurCommunication.TypeMessageBox = MessageBoxIcon.Stop
                End If
            Case Else
                retEbics = Classes_Teletransmission_EBICS.EBICS_Main(Operation)
                ' Only an FDL order with parameters purges its date-range parameters afterwards;
                ' errors there are logged and shown without stopping the rest of the method.
                If Operation.ClsEBICS.OrderType = OrderTType.FDL Then
                    If Operation.ClsEBICS.Liste_Parameter.Count > 0 Then
                        Try
                            Classes_Teletransmission_EBICS.PurgerParametrePlageDate(Operation)
                        Catch ex As Exception
                            Ecrit_Log(ex.ToString)
                            MessageBox.Show(ex.ToString)
                        End Try
                    End If
                End If
        End Select
        ' Pushes the title, text and icon set above to the dialog.
        FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)

        ' This loop does not pump messages, so it relies on the field being emptied elsewhere
        ' after display; when no message was set, it is passed straight through.
        Do While clsDonneesUtilisateurCommunication.MessageBox <> ""
            System.Threading.Thread.Sleep(100)
        Loop


        ' The bank's key must be fetched before the order can succeed, so an HPB order is built
        ' from the same connection and certificate settings.
        If InStr(retEbics, "EBICS_BANK_PUBKEY_UPDATE_REQUIRED") <> 0 Then
            Dim OperationHPB As New Communication.TOperation

            OperationHPB.ClsEBICS.HostId = Operation.ClsEBICS.HostId
            OperationHPB.ClsEBICS.PartnerId = Operation.ClsEBICS.PartnerId
            OperationHPB.ClsEBICS.UserId = Operation.ClsEBICS.UserId
            OperationHPB.ClsEBICS.URL = Operation.ClsEBICS.URL
            OperationHPB.ClsEBICS.Profil = Operation.ClsEBICS.Profil
            OperationHPB.ClsEBICS.Password = Operation.ClsEBICS.Password
            OperationHPB.ClsEBICS.Config_Cert_Auth = Operation.ClsEBICS.Config_Cert_Auth
            OperationHPB.ClsEBICS.Config_Cert_encr = Operation.ClsEBICS.Config_Cert_encr
            OperationHPB.ClsEBICS.Config_Cert_Sign = Operation.ClsEBICS.Config_Cert_Sign
            OperationHPB.ClsEBICS.VersionServeurEBICS = Operation.ClsEBICS.VersionServeurEBICS

            ' Only the order type differs from the original; parameters and file data are not
            ' copied.
            OperationHPB.ClsEBICS.OrderType = OrderTType.HPB

            retEbics = Classes_Teletransmission_EBICS.EBICS_Main(OperationHPB)

            ' The original order is retried exactly once, and only after a successful HPB.
            If retEbics = "OK" Then
                retEbics = Classes_Teletransmission_EBICS.EBICS_Main(Operation)
            End If

        End If

        UpdateRelance(Operation, retEbics)
        ' This is the text PIE returns when attribution fails.
        If retEbics = "Problème lors de l''enregistrement" Then
            InterruptionAttributionRelance()
        End If
    End Sub

    ''' <summary>
    ''' Waits for the dialog form like Communication_EBICS, tries the IP exchange through
    ''' Ebics.Turbo_IP_Main, and falls back to the classic gateway exchange in PIE when that does
    ''' not return "OK" and TestFichierXML returns False. The final code goes to UpdateRelance, and
    ''' an attribution failure triggers InterruptionAttributionRelance.
    ''' </summary>
    Public Sub Communication_TurboETEBACIP(ByRef FormEnCours As Form, ByVal Operation As TOperation)
        Dim retEbics As String
        Dim AdresseWeb As String
        AdresseWeb = LireFichierINI(IniFile, "INTERNET", "AdresseWeb", "")

        FrmDialogCommunication.gBlnAttenteForm = True

        ' True in the second slot and the gateway address in the third differ from the EBICS call,
        ' which passes False and the EBICS URL.
        FrmDialogCommunication.bgwCommunication.ReportProgress(-3, New Object() {FormEnCours, True, AdresseWeb})
        Do While FrmDialogCommunication.gBlnAttenteForm = True
            System.Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop

        If Interruption_Utilisateur = True Then
            Exit Sub
        End If

        retEbics = ""
        retEbics = Ebics.Turbo_IP_Main(Operation)


        If retEbics <> "OK" Then
            ' When TestFichierXML returns True, the failing IP result is kept and PIE is not
            ' attempted.
            If TestFichierXML(Operation) = False Then
                'traitement classique
                retEbics = PIE(Operation)
            End If
        End If

        UpdateRelance(Operation, retEbics)
        If retEbics = "Problème lors de l''enregistrement" Then
            InterruptionAttributionRelance()
        End If
    End Sub

    ''' <summary>
    ''' Normalises a server reply or error text before callers compare or display it. A reply longer
    ''' than 250 characters is logged in full and cut to its first 249, so a 300-character reply
    ''' keeps 249.
    ''' </summary>
    Public Function Formatage_Reponse_Web(ByVal Reponse As String) As String

        If Len(Reponse) > 250 Then
            Ecrit_Log(Reponse)
            Reponse = Microsoft.VisualBasic.Left(Reponse, 249)
        End If
        ' A reply containing "Impossible d'afficher" is replaced as a whole with a fixed
        ' gateway-unreachable text.
        If InStr(Reponse, "Impossible d'afficher") <> 0 Then
            Reponse = "Impossible de joindre la passerelle"
        Else
            ' Single quotes are doubled and CRLF pairs become spaces, so the multi-line error
            ' texts built in OpenUrl come back on one line.
            Reponse = Replace(Reponse, "'", "''")
            Reponse = Replace(Reponse, vbCrLf, " ")
        End If
        Formatage_Reponse_Web = Reponse
    End Function

    ''' <summary>
    ''' Sets the process-wide default proxy used by later WebRequest calls from the detection
    ''' result. The program is closed if the detection library is not found beside the executable.
    ''' Any exception from detection is ignored, leaving the previous default proxy in place.
    ''' </summary>
    Public Sub DetectionProxy(Optional ByRef FormEnCours As Form = Nothing, Optional ByVal TestProxy As Boolean = True, Optional ByVal strURL As String = "http://se.proxytest.example")

        ' FermetureProgramme is called when the file is missing; the Try below runs only if that
        ' call returns.
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\proxyv2.dll") = False Then
            XtraMessageBox.Show("Le fichier proxyv2.dll n'a pas été trouvé. L'application va se terminer", "Télétransmission")
            General.FermetureProgramme(0)
        End If
        Try
            Dim objClassProxy As New Proxy.ClassProxy(FormEnCours)
            WebRequest.DefaultWebProxy = objClassProxy.Detection(TestProxy, strURL)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When the INI key ActivationZip is exactly "TRUE", zips the file into a temporary archive,
    ''' writes that archive as hexadecimal text to the file name plus ".zip", deletes the archive
    ''' and returns True. It returns False when zipping is off or any step throws; in the latter
    ''' case the error is shown in a message box. EnvoiFichier sends and then deletes the ".zip"
    ''' file.
    ''' </summary>
    Public Function ActivationZip(ByVal Nom_fichier As String) As Boolean
        Try
            ' The comparison is case-sensitive under default string comparison, so "true" leaves
            ' zipping off.
            If LireFichierINI(IniFile, "INTERNET", "ActivationZip", "FALSE") = "TRUE" Then
                'Création du fichier Tampon Zip
                Dim fichierTampon As String
                Dim fichierSource As String

                ' Both names are derived from the source name: the archive goes to a temporary
                ' name and the hex text to the ".zip" name.
                fichierTampon = Nom_fichier & ".tmp~~"
                fichierSource = Nom_fichier & ".zip"

                'Conversion du fichier original au format ZIP
                Dim myZip As New ZipFile(fichierTampon)
                myZip.Add(Nom_fichier)

                'Conversion du fichier binaire Zip au format hexadécimal
                Dim FichierTampon_Num As Integer
                FichierTampon_Num = FreeFile()
                FileOpen(FichierTampon_Num, fichierTampon, OpenMode.Binary)

                Dim FichierSource_Num As Integer
                FichierSource_Num = FreeFile()
                FileOpen(FichierSource_Num, fichierSource, OpenMode.Binary)

                Dim FileData() As Byte
                Dim DonneesFichier As String

                ' The buffer holds the whole archive, so the loop below reads it in a single pass.
                ReDim FileData(FileLen(fichierTampon) - 1)

                Do While Not EOF(FichierTampon_Num)
                    FileGet(FichierTampon_Num, FileData, , False)
                    DonneesFichier = ""
                    Dim OctetBinaire As String
                    For i As Integer = 0 To FileData.Length - 1
                        ' Each byte becomes two uppercase hex digits, 10 giving "A" padded to
                        ' "0A", so the text file is twice the archive's size.
                        OctetBinaire = Hex(FileData(i))
                        If OctetBinaire.Length = 1 Then OctetBinaire = "0" & OctetBinaire
                        DonneesFichier = DonneesFichier & OctetBinaire
                    Next
                    ' Written without a length prefix, so the file holds only the hex characters.
                    FilePut(FichierSource_Num, DonneesFichier, , False)

                Loop

                FileClose(FichierTampon_Num)
                FileClose(FichierSource_Num)

                'suppression du ficher tampon
                Kill(fichierTampon)

                ActivationZip = True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Returning False makes EnvoiFichier send the original file.
            XtraMessageBox.Show(ex.Message, "Télétransmission")
            ActivationZip = False
        End Try
    End Function

    ''' <summary>
    ''' Enables TLS 1.0, 1.1 and 1.2 for later HTTPS requests; an exception from setting the
    ''' protocols is ignored and the previous setting stays.
    ''' </summary>
    Public Sub ActivationTLS()
        Try
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
        Catch ex As Exception

        End Try

        ' Only when NOSSLCHECK is exactly "TRUE" is the callback installed; it accepts a
        ' certificate only when the framework reports no policy errors.
        If LireFichierINI(IniFile, "INTERNET", "NOSSLCHECK", "") = "TRUE" Then
            ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateCertificate
        End If
    End Sub

    Function ValidateCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean

        ' True exactly when the certificate chain and name checks reported no errors.
        ValidateCertificate = (sslPolicyErrors = SslPolicyErrors.None)

    End Function

    ''' <summary>
    ''' Certificate policy whose check accepts a certificate only when the problem code is 0.
    ''' </summary>
    Class TrustAllCertificatesPolicy
        Implements System.Net.ICertificatePolicy
        Function CheckValidationResult(ByVal sp As _
        System.Net.ServicePoint, ByVal cert As _
        System.Security.Cryptography.X509Certificates.X509Certificate, ByVal request _
        As System.Net.WebRequest, ByVal problem As Int32) As Boolean Implements _
        System.Net.ICertificatePolicy.CheckValidationResult
            Return problem = 0
        End Function

    End Class

End Module
