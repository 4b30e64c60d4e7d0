''' <summary>
''' Module ZaldaLix_ETEBAC3 drives a file transfer through the native SimpleEtebac3c library and
''' turns the library's numeric return codes into French messages. Communication_ZaldaLix builds a
''' fresh library context, configures it from the INI section named by the communication mode, and
''' fills the single file slot from the operation's parameter card and file. For sending, it first
''' prepares a copy of the file with its line breaks removed. It then starts the asynchronous
''' exchange, polls until the exchange ends or the user interrupts, and releases the context. When
''' no interruption occurs, the resulting code goes through Conversion_Code into UpdateRelance.
''' </summary>
Module ZaldaLix_ETEBAC3

    ' ============================================================================================
    ' Déclarations de fonctions et procedures ZaldaLix-Etebac 3
    ' ============================================================================================

    Public blnCarteParametreOK As Boolean = True
    ''' <summary>
    ''' Module-level path that each call of Communication_ZaldaLix hands to VEtb3SetDebugFile during
    ''' context setup; this module only reads it.
    ''' </summary>
    Public LogDebugFile As String

    Declare Function VEtb3InitLibraries Lib "SimpleEtebac3c" Alias "_VEtb3InitLibraries@0" () As Integer

    ' ============================================================================================
    ' Gestion d'un handle ZaldaLix-Etebac 3
    ' ============================================================================================
    Declare Function VEtb3AllocContext Lib "SimpleEtebac3c" Alias "_VEtb3AllocContext@0" () As Integer
    ''' <summary>
    ''' Communication_ZaldaLix calls this after an exchange in the X32, X28 and X282400 modes; in
    ''' the X28 modes, VEtb3FreeComm runs on the same handle first.
    ''' </summary>
    Declare Function VEtb3FreeContext Lib "SimpleEtebac3c" Alias "_VEtb3FreeContext@4" (ByVal HandleZaldaLix As Integer) As Integer
    Declare Function VEtb3FilesExchange Lib "SimpleEtebac3c" Alias "_VEtb3FilesExchange@4" (ByVal HandleZaldaLix As Integer) As Integer

    ' ============================================================================================
    ' Gestion d'un thread d'échange ZaldaLix-Etebac 3
    ' ============================================================================================
    Declare Function VEtb3AsynchronousFilesExchange Lib "SimpleEtebac3c" Alias "_VEtb3AsynchronousFilesExchange@8" (ByVal HandleZaldaLix As Integer, ByVal CBK As Integer) As Integer
    ''' <summary>
    ''' Receives the value returned by VEtb3AsynchronousFilesExchange; the polling loops treat any
    ''' nonzero result as the end of the exchange.
    ''' </summary>
    Declare Function IsThreadTerminated Lib "SimpleEtebac3c" Alias "_IsThreadTerminated@4" (ByVal ThreadHandle As Integer) As Integer
    Declare Function VEtb3FreeComm Lib "SimpleEtebac3c" Alias "_VEtb3FreeComm@4" (ByVal HandleZaldaLix As Integer) As Integer
    ''' <summary>
    ''' Needs both the context handle and the thread value, and is called only when that value is
    ''' nonzero.
    ''' </summary>
    Declare Function StopThread Lib "SimpleEtebac3c" Alias "_StopThread@8" (ByVal HandleZaldaLix As Integer, ByVal ThreadHandle As Integer) As Integer

    ' ============================================================================================
    ' Gestion des options d'un handle ZaldaLix-Etebac 3
    ' ============================================================================================
    Declare Function VEtb3GetVersion Lib "SimpleEtebac3c" Alias "_VEtb3GetVersion@8" (ByVal HandleZaldaLix As Integer, ByVal Version As String) As Integer
    Declare Function VEtb3GetCode Lib "SimpleEtebac3c" Alias "_VEtb3GetCode@4" (ByVal HandleZaldaLix As Integer) As Integer
    Declare Function VEtb3GetFilesInfoNumber Lib "SimpleEtebac3c" Alias "_VEtbGetFilesInfoNumber@4" (ByVal HandleZaldaLix As Integer) As Integer
    ''' <summary>
    ''' Sets how many file slots the context holds; Communication_ZaldaLix sets one and then
    ''' addresses it as index 0.
    ''' </summary>
    Declare Function VEtb3SetFilesInfoNumber Lib "SimpleEtebac3c" Alias "_VEtb3SetFilesInfoNumber@8" (ByVal HandleZaldaLix As Integer, ByVal FilesInfoNumber As Integer) As Integer
    Declare Function VEtb3SetDebug Lib "SimpleEtebac3c" Alias "_VEtb3SetDebug@8" (ByVal HandleZaldaLix As Integer, ByVal nDebug As Integer) As Integer
    Declare Function VEtb3SetDebugFile Lib "SimpleEtebac3c" Alias "_VEtb3SetDebugFile@8" (ByVal HandleZaldaLix As Integer, ByVal DebugFile As String) As Integer

    ' Delegate de notification
    Public Delegate Function MyNotificationDelegate(ByVal source As Integer, ByVal evt As Integer, ByVal cr As Integer, ByVal Message As String) As Integer
    ' Held by the module, so that the delegate the library calls lives through the whole exchange.
    Private cbk As MyNotificationDelegate
    ''' <summary>
    ''' The delegate is marshalled as a function pointer, and the library calls back through it
    ''' while the exchange runs.
    ''' </summary>
    Declare Function VEtb3SetNotifCallBack Lib "SimpleEtebac3c" Alias "_VEtb3SetNotifCallBack@8" (ByVal HandleZaldaLix As Integer, ByVal lVal As MyNotificationDelegate) As Integer
    Declare Function VEtb3SetNotifLevel Lib "SimpleEtebac3c" Alias "_VEtb3SetNotifLevel@8" (ByVal HandleZaldaLix As Integer, ByVal NotifLevel As Integer) As Integer

    Declare Function VEtb3SetNumber Lib "SimpleEtebac3c" Alias "_VEtb3SetNumber@8" (ByVal HandleZaldaLix As Integer, ByVal Number As Integer) As Integer
    Declare Function VEtb3GetNumber Lib "SimpleEtebac3c" Alias "_VEtb3GetNumber@4" (ByVal HandleZaldaLix As Integer) As Integer
    Declare Function VEtb3SetCarteAppel Lib "SimpleEtebac3c" Alias "_VEtb3SetCarteAppel@12" (ByVal HandleZaldaLix As Integer, ByVal Index As Integer, ByVal CarteAppel As String) As Integer
    Declare Function VEtb3GetReturnCode Lib "SimpleEtebac3c" Alias "_VEtb3GetReturnCode@8" (ByVal HandleZaldaLix As Integer, ByVal Index As Integer) As Integer
    Declare Function VEtb3SetFileName Lib "SimpleEtebac3c" Alias "_VEtb3SetFileName@12" (ByVal HandleZaldaLix As Integer, ByVal Index As Integer, ByVal FileName As String) As Integer
    Declare Function VEtb3SetFileType Lib "SimpleEtebac3c" Alias "_VEtb3SetFileType@12" (ByVal HandleZaldaLix As Integer, ByVal Index As Integer, ByVal FileType As String) As Integer
    Declare Function VEtb3SetUser Lib "SimpleEtebac3c" Alias "_VEtb3SetUser@12" (ByVal HandleZaldaLix As Integer, ByVal Index As Integer, ByVal User As String) As Integer
    Declare Function VEtb3GetRecordLength Lib "SimpleEtebac3c" Alias "_VEtb3GetRecordLength@8" (ByVal HandleZaldaLix As Integer, ByVal Index As Integer) As Integer
    Declare Function VEtb3SetDataFormat Lib "SimpleEtebac3c" Alias "_VEtb3SetDataFormat@12" (ByVal HandleZaldaLix As Integer, ByVal Index As Integer, ByVal DataFormat As Integer) As Integer
    Declare Function VEtb3GetExchangedFileSize Lib "SimpleEtebac3c" Alias "_VEtb3GetExchangedFileSize@8" (ByVal HandleZaldaLix As Integer, ByVal Index As Integer) As Integer
    Declare Function VEtb3SetCommParams Lib "SimpleEtebac3c" Alias "_VEtb3SetCommParams@32" (ByVal HandleZaldaLix As Integer, ByVal RemoteAddr As String, ByVal LocalAddr As String, ByVal UserdataLength As Integer, ByVal UserData As String, ByVal FacilitiesLength As Integer, ByVal Facilities As String, ByVal InitParam As String) As Integer
    Declare Function VEtb3SetCommTimers Lib "SimpleEtebac3c" Alias "_VEtb3SetCommTimers@24" (ByVal HandleZaldaLix As Integer, ByVal WatchDog As Integer, ByVal T1 As Integer, ByVal T2 As Integer, ByVal T3 As Integer, ByVal T4 As Integer) As Integer
    Declare Function VEtb3SetCommSettings Lib "SimpleEtebac3c" Alias "_VEtb3SetCommSettings@20" (ByVal HandleZaldaLix As Integer, ByVal CommType As Integer, ByVal commNumber As Integer, ByVal CommPort As Integer, ByVal maxNumber As Integer) As Integer
    Declare Function VEtb3GetCommErrors Lib "SimpleEtebac3c" Alias "_VEtb3GetCommErrors@12" (ByVal HandleZaldaLix As Integer, ByRef Returncode As Integer, ByRef Internalerror As Integer) As Integer
    Declare Function VEtb3SetCommKeepConnectionAlive Lib "SimpleEtebac3c" Alias "_VEtb3SetCommKeepConnectionAlive@8" (ByVal HandleZaldaLix As Integer, ByVal KeepConnectionAlive As Integer) As Integer


    ''' <summary>
    ''' Runs one transfer for Operation_en_cours; Mode_communication chooses both the INI section
    ''' and the release path. A parameter card starting with "A" marks a send, and any other card a
    ''' receive.
    ''' </summary>
    Function Communication_ZaldaLix(ByVal Mode_communication As String, ByVal Operation_en_cours As Communication.TOperation) As Integer
        Dim HandleZaldaLix As Integer = 0
        Dim ThreadRunning As Integer = 0
        Dim RetourFichierReception As Integer
        Dim codeRetourEase As Integer
        Dim codeInterneEase As Integer
        With Operation_en_cours
            ' The progress fields are filled before any library call, so the dialog shows the file
            ' and direction even if the connection fails.
            FrmDialogCommunication.LblNomFichier.Text = System.IO.Path.GetFileName(.Fichier)
            ' Parameter cards beginning with "A" are treated as the outgoing direction ("ALLER")
            ' throughout this function.
            If Left(.CarteParametre, 1) = "A" Then
                clsDonneesUtilisateurCommunication.TextLblMessage = "Envoi vers le serveur bancaire : "
                ' FileLen needs the file to exist; a missing file raises an exception here, before
                ' a context is allocated.
                clsDonneesUtilisateurCommunication.TextLblTailleFichier = FileLen(.Fichier)
                clsDonneesUtilisateurCommunication.TextNBEnregistrements = "0 %"
                clsDonneesUtilisateurCommunication.TextOctetsEnvoye = 0
                clsDonneesUtilisateurCommunication.TextSensTransaction = "ALLER"
                ' Characters 5 to 8 of the card are shown as the record size, so a card whose
                ' positions 5–8 read "0120" displays "0120".
                clsDonneesUtilisateurCommunication.TextTailleEnreg = Mid(.CarteParametre, 5, 4)
            Else
                clsDonneesUtilisateurCommunication.TextLblMessage = "Nombre d'enregistrements :"
                clsDonneesUtilisateurCommunication.TextNBEnregistrements = 0
                clsDonneesUtilisateurCommunication.TextSensTransaction = "RETOUR"
            End If
            ' The shared data object travels as the UserState of the BackgroundWorker report, with
            ' -1 in place of a percentage.
            FrmDialogCommunication.bgwCommunication.ReportProgress(-1, clsDonneesUtilisateurCommunication)
        End With
        ' HandleZaldaLix starts at 0 on every call, so the library is initialised and a new
        ' context is configured each time.
        If HandleZaldaLix = 0 Then
            RetourFichierReception = VEtb3InitLibraries()
            HandleZaldaLix = VEtb3AllocContext()
            ' Keep-alive is switched on only for the two X28 modes; X32 leaves the library's own
            ' setting.
            If (Mode_communication = "X28") Or (Mode_communication = "X282400") Then
                RetourFichierReception = VEtb3SetCommKeepConnectionAlive(HandleZaldaLix, 1)
            End If
            ' TYPE and PORT come from the INI section named after the mode, and the same section
            ' supplies the PAD, LOCALAD, DEBUG and NOTIF keys used later.
            Dim Type As Integer = LireFichierINI(IniFile, Mode_communication, "TYPE", "")
            Dim Port As Integer = LireFichierINI(IniFile, Mode_communication, "PORT", "")
            RetourFichierReception = VEtb3SetCommSettings(HandleZaldaLix, Type, 1, Port, 1)
            Dim Wdog As Integer = LireFichierINI(IniFile, Mode_communication, "WDOG", "")
            Dim T1 As Integer = LireFichierINI(IniFile, Mode_communication, "T1", "")
            Dim T2 As Integer = LireFichierINI(IniFile, Mode_communication, "T2", "")
            Dim T3 As Integer = LireFichierINI(IniFile, Mode_communication, "T3", "")
            Dim T4 As Integer = LireFichierINI(IniFile, Mode_communication, "T4", "")
            RetourFichierReception = VEtb3SetCommTimers(HandleZaldaLix, 30000, 60000, 60000, 60000, 60000)

            ' One file slot and a number of 0 are set before the slot-0 setters below are called.
            RetourFichierReception = VEtb3SetFilesInfoNumber(HandleZaldaLix, 1)
            RetourFichierReception = VEtb3SetNumber(HandleZaldaLix, 0)
            Dim DebugX32 As Integer = LireFichierINI(IniFile, Mode_communication, "DEBUG", "")
            RetourFichierReception = VEtb3SetDebug(HandleZaldaLix, DebugX32)
            Dim NotifX32 As Integer = LireFichierINI(IniFile, Mode_communication, "NOTIF", "")
            RetourFichierReception = VEtb3SetNotifLevel(HandleZaldaLix, NotifX32)

            ' Assigning to the module field, not a local, keeps the delegate reachable after this
            ' statement while the library still holds the pointer.
            cbk = AddressOf MyNotification
            RetourFichierReception = VEtb3SetNotifCallBack(HandleZaldaLix, cbk)
            RetourFichierReception = VEtb3SetDebugFile(HandleZaldaLix, LogDebugFile)
        End If
        ' The TRANSPAC address loses its trailing spaces before the PAD suffix is added: "ADR  "
        ' with a PAD entry "P" gives "ADR@P".
        Dim RemoteAddr As String = RTrim(Operation_en_cours.AdresseTranspac) & "@" & LireFichierINI(IniFile, Mode_communication, "PAD", "")
        Dim LocalAddr As String = LireFichierINI(IniFile, Mode_communication, "LOCALAD", "")
        Dim Facilities As String = Operation_en_cours.DonneesComplementaire
        ' Any "&H" in the text makes the first two characters be dropped and the rest go to
        ' ConversionHexToString, so "&H0102" passes "0102".
        If InStr(Facilities, "&H") > 0 Then
            Facilities = ConversionHexToString(Right(Facilities, Facilities.Length - 2))
        End If
        Dim UserData As String = ""
        UserData = RTrim(Operation_en_cours.Nui)
        Dim FichierReceiveToSend As String = ""
        ' For a send, the library is given a prepared copy in Temp, and the original file is left
        ' unchanged.
        If Left(Operation_en_cours.CarteParametre, 1) = "A" Then
            ' Copie du Fichier ancien et nouveau fichier dans un dossier Sauve afin de garder le fichier brut

            Dim DossierTemp As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(System.IO.Path.Combine(Application.StartupPath, "Temp"))
            ' The copy keeps the original name with ".~~~" added, e.g. "VIR.TXT" becomes
            ' Temp\VIR.TXT.~~~.
            FichierReceiveToSend = System.IO.Path.Combine(DossierTemp.FullName, System.IO.Path.GetFileName(Operation_en_cours.Fichier) & ".~~~")

            Dim NewFile As New System.IO.FileInfo(FichierReceiveToSend)
            Dim OldFile As New System.IO.FileInfo(Operation_en_cours.Fichier)
            ' The folder must exist before CopyTo, which would otherwise fail on the missing
            ' directory.
            If DossierTemp.Exists = False Then DossierTemp.Create()
            If NewFile.Exists Then NewFile.Delete()
            ' The copy only creates the target file; its content is then replaced by the rewritten
            ' text below.
            OldFile.CopyTo(FichierReceiveToSend, True)

            ' Reading and writing both use the Windows ANSI code page, with no byte order mark, so
            ' the records keep their bytes and their length.
            Dim StreamFichierOpened As New System.IO.StreamReader(Operation_en_cours.Fichier, System.Text.Encoding.GetEncoding(1252))
            Dim StreamContain As String = StreamFichierOpened.ReadToEnd()
            StreamFichierOpened.Close()

            ' Removing every CR LF pair joins fixed-length records into one stream: "ABCD" CR LF
            ' "EFGH" CR LF becomes "ABCDEFGH".
            StreamContain = Replace(StreamContain, vbCrLf, "")

            Dim StreamWriterNewFile As System.IO.StreamWriter
            StreamWriterNewFile = New System.IO.StreamWriter(FichierReceiveToSend, False, System.Text.Encoding.GetEncoding(1252))
            StreamWriterNewFile.Write(StreamContain)
            StreamWriterNewFile.Close()
        End If

        Dim FacilitiesX25 As String = ""
        ' The two INI lists are searched for the operation's address, and the match decides the
        ' X28 send pacing passed as the last argument of VEtb3SetCommParams.
        Dim ChaineAdressePAD As String = LireFichierINI(IniFile, "Mode", "AdresseTPCModePaquet", "")
        Dim ChaineAdressePADTempo As String = LireFichierINI(IniFile, "Mode", "AdresseTPCModeTempo", "")
        ' The packet-mode list is checked first, so an address found in both lists gets
        ' SENDCHAR=128 and no interval.
        If InStr(ChaineAdressePAD, Operation_en_cours.AdresseTranspac) Then
            FacilitiesX25 = "[X28MODE]" & vbCr & "SENDCHAR=128"
        ElseIf InStr(ChaineAdressePADTempo, Operation_en_cours.AdresseTranspac) Then
            ' When the Temporisation key is absent, the default "10" gives "SENDINTERVAL=10"; the
            ' lines of this block are separated by CR only.
            Dim valeurTempo As String = LireFichierINI(IniFile, "Mode", "Temporisation", "10")
            FacilitiesX25 = "[X28MODE]" & vbCr & "SENDCHAR=0" & vbCr & "SENDWAIT=2" & vbCr & "SENDINTERVAL=" & valeurTempo & vbCr
        End If
        ' An address in neither list leaves FacilitiesX25 empty.
        RetourFichierReception = VEtb3SetCommParams(HandleZaldaLix, RemoteAddr, LocalAddr, Len(Facilities), Facilities, Len(UserData), UserData, FacilitiesX25)
        ' Index 0 is the single file slot declared by VEtb3SetFilesInfoNumber(HandleZaldaLix, 1).
        RetourFichierReception = VEtb3SetCarteAppel(HandleZaldaLix, 0, Operation_en_cours.CarteParametre)
        ' A send gives the library the Temp copy without line breaks; a receive gives it the
        ' operation's target file name.
        If Left(Operation_en_cours.CarteParametre, 1) = "A" Then
            RetourFichierReception = VEtb3SetFileName(HandleZaldaLix, 0, RTrim(FichierReceiveToSend))
        Else
            RetourFichierReception = VEtb3SetFileName(HandleZaldaLix, 0, RTrim(Operation_en_cours.Fichier))
        End If
        RetourFichierReception = VEtb3SetFileType(HandleZaldaLix, 0, "")
        ' Slot 0 gets an empty file type and data format 1.
        RetourFichierReception = VEtb3SetDataFormat(HandleZaldaLix, 0, 1)

        ' X32 and the two X28 modes run the same asynchronous exchange, with 0 passed as its
        ' callback value; for any other mode nothing is started and ThreadRunning stays 0.
        If Mode_communication = "X32" Then
            ThreadRunning = VEtb3AsynchronousFilesExchange(HandleZaldaLix, 0)
            ' Do…Loop While runs the body at least once, then polls without pausing; the only
            ' exits are the library reporting the end or Interruption_Utilisateur becoming True.
            Do
                If IsThreadTerminated(ThreadRunning) Then
                    Exit Do
                End If
            Loop While Not Interruption_Utilisateur
        ElseIf Mode_communication = "X28" Or Mode_communication = "X282400" Then
            ThreadRunning = VEtb3AsynchronousFilesExchange(HandleZaldaLix, 0)
            Do
                If IsThreadTerminated(ThreadRunning) Then
                    Exit Do
                End If
            Loop While Not Interruption_Utilisateur
        End If
        ' On an interruption, no return code is read and UpdateRelance is not called; the thread
        ' is stopped before its context is released.
        If Interruption_Utilisateur Then
            If ThreadRunning Then
                StopThread(HandleZaldaLix, ThreadRunning)
            End If
            If Mode_communication = "X32" Then
                RetourFichierReception = VEtb3FreeContext(HandleZaldaLix)
            ElseIf Mode_communication = "X28" Or Mode_communication = "X282400" Then
                RetourFichierReception = VEtb3FreeComm(HandleZaldaLix)
                RetourFichierReception = VEtb3FreeContext(HandleZaldaLix)
            End If

        Else
            ' A False flag forces code 234, which Conversion_Code turns into "Carte paramètre /
            ' mot de passe invalide", and the reset to True lets the next call read the library's
            ' errors again.
            If blnCarteParametreOK = False Then
                codeRetourEase = 234
                blnCarteParametreOK = True
            Else
                RetourFichierReception = VEtb3GetCommErrors(HandleZaldaLix, codeRetourEase, codeInterneEase)
            End If
            ' For X32, the context is released and the handle zeroed before UpdateRelance, which
            ' makes the X28 block below skip its own release.
            If Mode_communication = "X32" Then
                RetourFichierReception = VEtb3FreeContext(HandleZaldaLix)
                HandleZaldaLix = 0
            End If
            ' UpdateRelance receives the text, not the number; a code of 0 arrives as "OK".
            UpdateRelance(Operation_en_cours, Conversion_Code(codeRetourEase))
            ' In the X28 modes, the communication layer is released before the context, the same
            ' order used in the interruption path.
            If Mode_communication = "X28" Or Mode_communication = "X282400" Then
                If HandleZaldaLix <> 0 Then
                    Dim retour As Integer
                    retour = VEtb3FreeComm(HandleZaldaLix)
                    retour = VEtb3FreeContext(HandleZaldaLix)
                    HandleZaldaLix = 0
                End If
            End If
        End If
    End Function




    ''' <summary>
    ''' Maps library and server return codes to French messages. Some codes share a text, such as
    ''' 204 and 229, 206 and 219, or 215 and 221.
    ''' </summary>
    Public Function Conversion_Code(ByVal Code As Integer) As String
        Select Case Code
            Case 0
                Return "OK"
            Case 202
                Return "Impossible d''initialiser le modem"
            Case 203
                Return "Connexion impossible au PAD"
            Case 204
                Return "Connexion au serveur impossible"
            Case 205
                Return "Taille des enregistrements incorrecte"
            Case 206
                Return "Hors temps pendant la réception"
            Case 207
                Return "Fichier à émettre vide"
            Case 208
                Return "Fichier à émettre non trouvé"
            Case 209
                Return "Communication interrompue"
            Case 210
                Return "Abandon volontaire"
            Case 211
                Return "Appel rejeté"
            Case 212
                Return "Occupé"
            Case 213
                Return "Pas de réponse"
            Case 214
                Return "Mauvais numéro"
            Case 215
                Return "Pas de tonalité"
            Case 216
                Return "Déconnexion serveur"
            Case 217
                Return "CV réinitialisé"
            Case 218
                Return "Pas de données en provenance du serveur"
            Case 219
                Return "Hors temps pendant la réception"
            Case 221
                Return "Pas de tonalité"
            Case 222
                Return "Connexion au serveur impossible - niveau liaison"
            Case 223
                Return "Connexion au serveur impossible - niveau réseau"
            Case 224
                Return "Problème de Buffer"
            Case 225
                Return "Problème de NUI"
            Case 226
                Return "Mauvais numéro distant"
            Case 227
                Return "Pas de CV disponible"
            Case 228
                Return "Mémoire insuffisante"
            Case 229
                Return "Connexion au serveur impossible"
            Case 230
                Return "Paramétre Invalide"
            Case 231
                Return "Adresse locale manquante"
            Case 232
                Return "Adresse serveur manquante"
            Case 233
                Return "Connexion déjà établie"
            Case 234
                Return "Carte paramètre / mot de passe invalide"
            ' Codes 240, 241, 242 and 243 all return the same message.
            Case 240 To 243
                Return "Paramètres X25 Invalide"
            Case 244
                Return "Pas de CV disponible sur Numéris"
            Case 245
                Return "Options incorrectes"
            Case 246
                Return "Paramètres incompatibles"
            Case 247
                Return "Contexte corrompu ou invalide"
            Case 248
                Return "Erreur inconnue"
            Case 249
                Return "Erreur inconnue"
            Case 2100
                Return "Longueur de carte paramètre invalide"
            Case 2102
                Return "Sens de transfert inconnu"
            Case 2104
                Return "Identifiant client incorrect ou absent"
            Case 2106
                Return "Mot de passe incorrect ou absent"
            Case 2108
                Return "Type de fichier inconnu"
            Case 2110
                Return "Longueur d''enregistrement incorrecte ou absente"
            Case 2112
                Return "Date de fichier incorrecte ou absente"
            Case 2114
                Return "Version de fichier incorrecte ou absente"
            Case 2116
                Return "Sens de transfert incompatible"
            Case 2118
                Return "Carte paramètre non reconnue"
            Case 2120
                Return "Code banque invalide"
            Case 2122
                Return "Anomalie sur carte paramètre"
            Case 2199
                Return "Anomalie sur autre paramètre"
            Case 2200
                Return "Client inconnu"
            Case 2202
                Return "Mot de passe invalide"
            Case 2204
                Return "Refus de taxation au demandé"
            Case 2206
                Return "Client non abonné au service demandé"
            Case 2208
                Return "N° TRANSPAC invalide"
            Case 2210
                Return "Accès interdit en réception"
            Case 2212
                Return "Accès interdit en émission"
            Case 2214
                Return "Accès temporairement ou définitivement fermé"
            Case 2300
                Return "Demande d''accès hors tranche horaire"
            Case 2302
                Return "Accès en réception provisoirement fermé"
            Case 2304
                Return "Accès en émission provisoirement fermé"
            Case 2306
                Return "Accès non encore disponible"
            Case 2308
                Return "Accès définitivement fermé"
            Case 2310
                Return "Accès bientôt assuré"
            Case 2400
                Return "Fichier non disponible"
            Case 2402
                Return "Fichier déjà transféré"
            Case 2404
                Return "Fichier non disponible ce jour"
            Case 2406
                Return "Durée de conservation du fichier dépassée"
            Case 2420
                Return "Fichier déjà reçu"
            Case 3100
                Return "Heure dépassée"
            Case 3102
                Return "N° de compostage / Transfert."
            Case 3104
                Return "D''autres fichiers de ce type sont disponibles"
            Case 3106
                Return "D''autres fichiers sont disponibles"
            Case 3108
                Return "Tarification en heures creuses"
            Case 3110
                Return "Tarification en heures pleines"
            ' Unlisted codes keep their number in the text: 220 returns "Erreur : 220".
            Case Else
                Return "Erreur : " & Code
        End Select
    End Function


End Module
