''' <summary>
''' Builds, sends, receives and unpacks SWIFTNet file packages. On upload, Communication_SWIFTNet
''' calls Preparation_Package_SwiftNet to zip the business file together with a .par XML parameter
''' file and a .bic text file. It records the archive path in Fichier_Package_SwiftNet and sends it
''' through SWIFTNet_FTPS or SWIFTNet_SFTP, depending on Mode_connexion. On download the same
''' senders fetch files, and Extraction_Package_SWIFNET unzips each package, reads its PAR and
''' unpacks any inner compressed file. CheminDansDossier checks each archive or remote name before
''' it is used as a local path.
''' </summary>
Friend Module SWIFT_Net
    ''' <summary>
    ''' Returns True on every path that completes; any I/O, enum parsing or zip failure propagates
    ''' as an exception to the caller.
    ''' </summary>
    Function Preparation_Package_SwiftNet(ByRef Operation As Communication.TOperation) As Boolean
        Dim CheminFichier_ZIP As String, fichier_PAR As String, fichier_BIC As String, swift_Params As WindowsApplication1.SwiftNet.Parameters
        Dim FichierZIP As String
        Dim file As String, z As ZipFile
        Dim tabFichierDossierTemp() As String

        ' Example: Fichier "D:\in\pay.xml" gives "<startup>\TempSwift\pay.xml", which is the base
        ' name for the .par, .bic and inner archive files, never the business file itself.
        CheminFichier_ZIP = IO.Path.Combine(Application.StartupPath, "TempSwift\" & IO.Path.GetFileName(Operation.Fichier))
        If IO.Directory.Exists(IO.Path.GetDirectoryName(CheminFichier_ZIP)) = False Then
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(CheminFichier_ZIP))
        End If

        'Vider le dossier temp
        tabFichierDossierTemp = IO.Directory.GetFiles(IO.Path.GetDirectoryName(CheminFichier_ZIP))
        ' Every file left in TempSwift from earlier runs is deleted first, so old files cannot
        ' collide with the names built below.
        For Each file In tabFichierDossierTemp
            IO.File.Delete(file)
        Next

        ' With the example above, these become "pay.xml.par" and "pay.xml.bic" in the same folder.
        fichier_PAR = CheminFichier_ZIP & ".par"
        fichier_BIC = CheminFichier_ZIP & ".bic"

        'Création du fichier au format PAR
        swift_Params = New WindowsApplication1.SwiftNet.Parameters
        ' The optional strings are copied only when non-empty, so an empty setting leaves that
        ' property as Parameters initialises it.
        With swift_Params.Overrides
            .FileInfo = Operation.Cls_Param_SWIFTNet.FileInfo
            .Responder = Operation.Cls_Param_SWIFTNet.Responder
            .RequestType = Operation.Cls_Param_SWIFTNet.REQUEST_TYPE
            .Service = Operation.Cls_Param_SWIFTNet.Service
            .AckIndicator = If(Operation.Cls_Param_SWIFTNet.AckIndicator = True, WindowsApplication1.SwiftNet.TBoolean.[TRUE], WindowsApplication1.SwiftNet.TBoolean.[FALSE])
            If Operation.Cls_Param_SWIFTNet.AckRequestType <> "" Then .AckRequestType = Operation.Cls_Param_SWIFTNet.AckRequestType
            If Operation.Cls_Param_SWIFTNet.AckResponder <> "" Then .AckResponder = Operation.Cls_Param_SWIFTNet.AckResponder
            ' Only the TRUE and FALSE members of ThreeWayBoolean are ever produced from these
            ' flags.
            .AuthNotifInd = If(Operation.Cls_Param_SWIFTNet.AuthNotifInd = True, WindowsApplication1.SwiftNet.ThreeWayBoolean.[TRUE], WindowsApplication1.SwiftNet.ThreeWayBoolean.[FALSE])
            .CopyIndicator = If(Operation.Cls_Param_SWIFTNet.CopyIndicator = True, WindowsApplication1.SwiftNet.ThreeWayBoolean.[TRUE], WindowsApplication1.SwiftNet.ThreeWayBoolean.[FALSE])
            If Operation.Cls_Param_SWIFTNet.File_Description <> "" Then .FileDescription = Operation.Cls_Param_SWIFTNet.File_Description
            .NonRepudiation = If(Operation.Cls_Param_SWIFTNet.NonRepudiation = True, WindowsApplication1.SwiftNet.TBoolean.[TRUE], WindowsApplication1.SwiftNet.TBoolean.[FALSE])
            ' Parse ignores case, but a text that names no PriorityCode member throws
            ' ArgumentException and aborts the whole preparation.
            If Operation.Cls_Param_SWIFTNet.Priority <> "" Then .Priority = [Enum].Parse(GetType(WindowsApplication1.SwiftNet.PriorityCode), Operation.Cls_Param_SWIFTNet.Priority, True)
            If Operation.Cls_Param_SWIFTNet.Transfer_Description <> "" Then .TransferDescription = Operation.Cls_Param_SWIFTNet.Transfer_Description
        End With
        ' The PAR file is the Parameters object written as XML, while the BIC file holds only the
        ' BIC text.
        Classes_Teletransmission_EBICS.SerializeObjectToFileXML(fichier_PAR, swift_Params, GetType(WindowsApplication1.SwiftNet.Parameters), False)
        IO.File.WriteAllText(fichier_BIC, Operation.Cls_Param_SWIFTNet.BIC)

        'Création du package SWIFTNET composé du fichier initial, du fichier PAR et du fichier BIC en mode CIRCUIT
        FichierZIP = IO.Path.Combine(IO.Path.GetDirectoryName(CheminFichier_ZIP), Replace(IO.Path.GetFileName(CheminFichier_ZIP), ".", "_")) & "-" & Date.Now.Year & "-" & Date.Now.Month & "-" & Date.Now.Day & "-" & Date.Now.Hour & "_" & Date.Now.Minute & "_" & Date.Now.Second & ".zip"
        ' A leftover archive from the same second is removed before the new one is created.
        If IO.File.Exists(FichierZIP) Then
            IO.File.Delete(FichierZIP)
        End If

        z = New ZipFile(FichierZIP)
        z.Add(fichier_PAR)
        z.Add(fichier_BIC)

        ' The keyword is searched case-insensitively anywhere in FileInfo; "swcompression=gzip"
        ' does not contain "swcompression=zip", so the two tests never both match.
        If (InStr(swift_Params.Overrides.FileInfo.ToLower, "SwCompression=zip".ToLower) > 0) Then
            ' The business file is first wrapped in an inner archive at the CheminFichier_ZIP
            ' path, and that archive, not the raw file, goes into the package.
            Dim zFICHIERORIG As New ZipFile(CheminFichier_ZIP)
            zFICHIERORIG.Add(Operation.Fichier)
            z.Add(zFICHIERORIG.ZipFileName)
        ElseIf (InStr(swift_Params.Overrides.FileInfo.ToLower, "SwCompression=gzip".ToLower) > 0) Then
            Dim FICHIERORIG As New GZipFile(CheminFichier_ZIP)
            FICHIERORIG.Add(Operation.Fichier)
            z.Add(FICHIERORIG.GZipFileName)
        Else
            ' Without a compression keyword, the business file is added as is.
            z.Add(Operation.Fichier)
        End If
        ' Callers read the package path from here, not from the return value.
        Operation.Fichier_Package_SwiftNet = z.ZipFileName

        Return True
    End Function

    ''' <summary>
    ''' Only paths with a .zip extension are processed; anything else leaves through Exit Function.
    ''' A failed extraction or a missing PAR throws, while errors on individual entries are only
    ''' logged.
    ''' </summary>
    Function Extraction_Package_SWIFNET(ByRef Operation As Communication.TOperation) As Boolean
        Dim Bln_ExtractionOK As Boolean
        Dim fic() As String, z As ZipFile, CheminDestination As String, ExtractionOK As Boolean, NomFic_FichierZIP As String
        Dim swiftNet_Params As WindowsApplication1.SwiftNet.Parameters

        Bln_ExtractionOK = True
        If IO.Path.GetExtension(Operation.Fichier_Package_SwiftNet).ToLower = ".zip" Then
            CheminDestination = IO.Path.GetDirectoryName(Operation.Fichier_Package_SwiftNet)
            z = New ZipFile(Operation.Fichier_Package_SwiftNet)

            fic = z.ListeFichierDansZIP
            For Each nomEntree As String In fic
                ' Each entry name is checked before anything is written, so a name such as "..\x"
                ' that resolves outside CheminDestination throws and stops the extraction.
                CheminDansDossier(CheminDestination, nomEntree)
            Next
            ExtractionOK = False
            ' On extrait un certain fichier s'il existe, en supprimant
            ' son éventuel chemin dans l'archive:
            ExtractionOK = z.ExtractTo(CheminDestination, "")

            ' On success the package is deleted, so a later File.Exists test on
            ' Fichier_Package_SwiftNet fails.
            If ExtractionOK = False Then
                Throw New Exception("Problème lors de l'extraction du fichier " & Operation.Fichier_Package_SwiftNet & " vers le répertoire " & CheminDestination)
            Else
                If ExtractionOK = True Then IO.File.Delete(Operation.Fichier_Package_SwiftNet)
            End If

            'Nos deux fichiers sont dans le package
            swiftNet_Params = Nothing
            ' Only .par entries are read, and the BIC and business files stay in the folder. If
            ' there are several PAR entries, the last one read wins, and each is deleted after
            ' reading.
            For Each nom As String In fic
                Try
                    'On récupère les deux fichiers BIC et PAR 
                    If IO.Path.GetExtension(nom).ToLower = ".par".ToLower Then
                        'Désérialiser le PAR
                        swiftNet_Params = Classes_Teletransmission_EBICS.DeserializeXMLToObject(IO.File.ReadAllText(CheminDansDossier(CheminDestination, nom)), GetType(WindowsApplication1.SwiftNet.Parameters))
                        IO.File.Delete(CheminDansDossier(CheminDestination, nom))
                    End If
                Catch ex As Exception
                    ' A broken PAR entry is logged and skipped; the Nothing check below catches
                    ' the case where no PAR was usable.
                    TurboDLL.GestionLogs.Ecrit_Log_Exception("Erreur lors de l'extraction du package SWIFTNEt : " & ex.Message)
                End Try
            Next
            If swiftNet_Params Is Nothing Then Throw New Exception("Problème lors de l'extraction du fichier " & Operation.Fichier_Package_SwiftNet & " : fichier PAR absent ou illisible")

            If swiftNet_Params.RequestDetails.FileInfo.ToLower IsNot Nothing Then
                ' LogicalName from the PAR names the inner compressed file in the destination
                ' folder; it is unpacked there and deleted only if extraction reported success.
                If InStr(swiftNet_Params.RequestDetails.FileInfo.ToLower, "SwCompression=Zip".ToLower) <> Nothing Then
                    NomFic_FichierZIP = CheminDansDossier(CheminDestination, swiftNet_Params.RequestDetails.LogicalName)
                    Dim Fichier_ZIP As New ZipFile(NomFic_FichierZIP)
                    ExtractionOK = Fichier_ZIP.ExtractTo(CheminDestination, "")
                    If ExtractionOK = True Then
                        IO.File.Delete(NomFic_FichierZIP)
                    End If
                ElseIf InStr(swiftNet_Params.RequestDetails.FileInfo.ToLower, "SwCompression=GZip".ToLower) <> Nothing Then
                    NomFic_FichierZIP = CheminDansDossier(CheminDestination, swiftNet_Params.RequestDetails.LogicalName)
                    Dim Fichier_ZIP As New GZipFile(NomFic_FichierZIP)
                    ExtractionOK = Fichier_ZIP.ExtractTo(CheminDestination)
                    If ExtractionOK = True Then
                        IO.File.Delete(NomFic_FichierZIP)
                    End If
                End If
            End If

        Else
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Resolves both arguments to full paths and throws unless the joined path stays inside
    ''' dossier. Appending a separator to the base means that, with dossier "C:\T", "C:\T\a" passes
    ''' but "C:\T2\a" and "..\a" (which resolves to "C:\a") are rejected. An empty dossier is
    ''' checked against the current directory, and the comparison ignores case.
    ''' </summary>
    Private Function CheminDansDossier(ByVal dossier As String, ByVal nom As String) As String
        Dim baseComplete As String = IO.Path.GetFullPath(If(String.IsNullOrEmpty(dossier), ".", dossier))
        Dim cheminComplet As String = IO.Path.GetFullPath(IO.Path.Combine(baseComplete, nom))
        If Not baseComplete.EndsWith(IO.Path.DirectorySeparatorChar.ToString()) Then baseComplete &= IO.Path.DirectorySeparatorChar.ToString()
        If Not cheminComplet.StartsWith(baseComplete, StringComparison.OrdinalIgnoreCase) Then
            Throw New Exception("Chemin de fichier invalide : " & nom)
        End If
        ' The returned value is the plain joined path, not the normalised one used for the check.
        Return IO.Path.Combine(dossier, nom)
    End Function
    ''' <summary>
    ''' Asks the user first, then branches on Sens and Mode_connexion; ret stays empty for "SAL",
    ''' and whatever it holds is what UpdateRelance receives.
    ''' </summary>
    Sub Communication_SWIFTNet(ByRef FormEnCours As System.Windows.Forms.Form, ByVal Operation As TOperation)
        Dim ret As String
        ' Expéditeur - Demande d'autorisation auprès de l'utilisateur
        FrmDialogCommunication.gBlnAttenteForm = True
        FrmDialogCommunication.bgwCommunication.ReportProgress(TypeMessage.Interrogation_Utilisateur, New Object() {FormEnCours, True, Operation.Cls_Param_FTP.HostAddress})
        Do While FrmDialogCommunication.gBlnAttenteForm = True
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop

        If Interruption_Utilisateur = True Then
            Exit Sub
        End If

        ret = ""
        If Operation.Cls_Param_FTP.Sens = TSens.Upload Then
            'Préparation du package Swift.Net
            Preparation_Package_SwiftNet(Operation)

            ' Pointing LocalFileName at the package makes both senders upload the archive rather
            ' than the business file.
            Operation.Cls_Param_FTP.LocalFileName = Operation.Fichier_Package_SwiftNet
            Select Case Operation.Cls_Param_FTP.Mode_connexion
                ' Upload accepts four FTP-family mode names, but the download branch below accepts
                ' only "FTPS", so the other three fall into Case Else there.
                Case "FTPS", "FTPS_EXPLICITTLS", "FTPS_IMPLICITTLS", "FTP"
                    ret = SWIFTNet_FTPS(Operation)
                Case "SFTP"
                    ret = SWIFTNet_SFTP(Operation)
                Case "SAL"
                Case Else
                    ret = "Mode de transfert non reconnu (" & Operation.Cls_Param_FTP.Mode_connexion & ")"
            End Select
        End If

        If Operation.Cls_Param_FTP.Sens = TSens.Download Then
            Select Case Operation.Cls_Param_FTP.Mode_connexion
                Case "FTPS"
                    ret = SWIFTNet_FTPS(Operation)
                Case "SFTP"
                    ret = SWIFTNet_SFTP(Operation)
                Case "SAL"
                Case Else
                    ret = "Mode de transfert non reconnu (" & Operation.Cls_Param_FTP.Mode_connexion & ")"
            End Select

            ' Extraction runs only after a non-error result and while the package still exists.
            ' After an SFTP download each package has already gone through extraction inside
            ' SWIFTNet_SFTP and is deleted when that succeeds, so this test then finds nothing.
            If ret.StartsWith("Erreur") = False AndAlso IO.File.Exists(Operation.Fichier_Package_SwiftNet) Then
                Extraction_Package_SWIFNET(Operation)
            End If
        End If

        ' Mise à jour de la relance à l'état affecter ou quelque chose de ce genre (coté expéditeur)
        UpdateRelance(Operation, ret)

    End Sub

    ''' <summary>
    ''' Works like FTPS_Main, except that a download also records the local file in
    ''' Fichier_Package_SwiftNet for the extraction step.
    ''' </summary>
    Function SWIFTNet_FTPS(ByRef operation As TOperation) As String
        Dim FTPS As CLSFTPS = Nothing
        Dim Params As CLS_Param_FTP
        Try
            Params = operation.Cls_Param_FTP
            FTPS = New CLSFTPS(Params.HostAddress, Params.HostPort, Params.Mode_connexion, Params.Userlogin, Params.Userpassword)
            FTPS.Sens = Params.Sens
            FTPS.RemoteFileName = Params.RemoteFileName

            FTPS.Connect()
            ' On upload, LocalFileName already holds the package path set by
            ' Communication_SWIFTNet, so this fallback matters only for downloads with no local
            ' name.
            If Params.LocalFileName = "" Then Params.LocalFileName = operation.Fichier
            If Params.Sens = TSens.Upload Then
                FTPS.SendFile(Params.LocalFileName, Params.RemoteFileName)
            Else
                FTPS.GetFile(Params.LocalFileName, Params.RemoteFileName)
                operation.Fichier_Package_SwiftNet = Params.LocalFileName
            End If

            Params = Nothing

            SWIFTNet_FTPS = "OK"
        Catch ex As Exception
            SWIFTNet_FTPS = "Erreur : " & ex.Message
        Finally
            If FTPS IsNot Nothing Then FTPS.Close()
        End Try
    End Function
    ''' <summary>
    ''' Uses fixed remote locations. Uploads go to /duCLIENT/ under the package's file name.
    ''' Downloads fetch every file listed in ./versCLIENT into TempSwifnet under the startup path
    ''' and extract each one as it arrives.
    ''' </summary>
    Function SWIFTNet_SFTP(ByRef operation As TOperation) As String
        Dim SFTPClass As CLS_SFTP = Nothing, CheminFichier As String
        Dim Params As CLS_Param_FTP
        Dim CheminDossierTemp As String
        CheminDossierTemp = IO.Path.Combine(Application.StartupPath, "TempSwifnet")
        If IO.Directory.Exists(CheminDossierTemp) = False Then
            IO.Directory.CreateDirectory(CheminDossierTemp)
        End If

        Try
            Params = operation.Cls_Param_FTP
            SFTPClass = New CLS_SFTP(Params.HostAddress, Params.HostPort, Params.Userlogin, Params.Userpassword)

            SFTPClass.Sens = Params.Sens
            If Params.Sens = TSens.Upload Then
                ' Example: the package "...\pay_xml-Y-M-D-h_m_s.zip" is sent as
                ' "/duCLIENT/pay_xml-Y-M-D-h_m_s.zip".
                SFTPClass.RemoteFileName = "/duCLIENT/" & IO.Path.GetFileName(operation.Fichier_Package_SwiftNet)
            ElseIf Params.Sens = TSens.Download Then
                SFTPClass.RemoteFileName = "./versCLIENT"
            End If
            Params = Nothing

            With SFTPClass
                .Connect()
                If .Sens = CLS_SFTP.TSens.Upload Then
                    ' LocalFileName is read from the operation because the local Params reference
                    ' was cleared above.
                    .SendFile(operation.Cls_Param_FTP.LocalFileName, .RemoteFileName)
                Else
                    Dim lstFichiers As List(Of String) = .GetFileList(SFTPClass.RemoteFileName)
                    For Each nomFic As String In lstFichiers
                        ' The listed name is validated before GetFile, so a remote name that would
                        ' land outside the temp folder throws before any file is fetched.
                        CheminFichier = CheminDansDossier(CheminDossierTemp, nomFic)
                        .GetFile(CheminDossierTemp, .RemoteFileName & "/" & nomFic)
                        operation.Fichier_Package_SwiftNet = CheminFichier
                        ' Each package is unpacked as soon as it is fetched; an exception here
                        ' ends the loop, and the whole call returns an "Erreur" text.
                        Extraction_Package_SWIFNET(operation)
                    Next
                End If
            End With

            SWIFTNet_SFTP = "OK"
        Catch ex As Exception
            SWIFTNet_SFTP = "Erreur : " & ex.Message
        Finally
            If SFTPClass IsNot Nothing Then SFTPClass.Close()
        End Try
    End Function

End Module
''' <summary>
''' Holds the settings that Preparation_Package_SwiftNet copies into the PAR overrides and the .bic
''' file. When non-empty, Priority must name a PriorityCode member, and empty optional strings leave
''' the matching PAR fields unset.
''' </summary>
Public Class CLS_Param_SWIFTNet
    Public BIC As String
    Public Service As String
    Public Requester As String
    Public Responder As String
    Public REQUEST_TYPE As String
    Public Transfer_Description As String
    Public File_Description As String
    Public FileInfo As String

    Public NonRepudiation As Boolean
    Public Sign As String
    Public SignatureMethod As String
    Public Priority As String
    Public AckIndicator As Boolean
    Public AckResponder As String
    Public AckRequestType As String
    Public CopyIndicator As Boolean
    Public AuthNotifInd As Boolean

End Class
