''' <summary>
''' FTP client of the FTP and SwiftNet operations: plain FTP, explicit FTPS (AUTH TLS) and implicit
''' FTPS, through FluentFTP. The mode is the MODE_CONNEXION text of the server row; "FTPS" alone
''' means explicit TLS. A port of 0 takes the mode's usual port (21, or 990 for implicit TLS).
''' </summary>
Public Class CLSFTPS
    Public Sens As TSens
    Public RemoteFileName As String

    Private ReadOnly Client As FluentFTP.FtpClient
    Private ReadOnly Mode As String

    Public Sub New(ByVal HostAddress As String, ByVal HostPort As Integer, ByVal Mode_connexion As String, ByVal Userlogin As String, ByVal Userpassword As String)
        Mode = UCase(Trim(Mode_connexion))
        Client = New FluentFTP.FtpClient(HostAddress, Userlogin, Userpassword, HostPort)
    End Sub

    Public Sub Connect()
        Select Case Mode
            Case "FTP"
                Client.Config.EncryptionMode = FluentFTP.FtpEncryptionMode.None
            Case "FTPS", "FTPS_EXPLICITTLS"
                Client.Config.EncryptionMode = FluentFTP.FtpEncryptionMode.Explicit
            Case "FTPS_IMPLICITTLS"
                Client.Config.EncryptionMode = FluentFTP.FtpEncryptionMode.Implicit
            Case Else
                Throw New Exception("Mode de connexion non géré en FTP : " & Mode)
        End Select
        Communication.MyNotification(0, 10001, -1, "Connexion au serveur " & Client.Host)
        Client.Connect()
        Communication.MyNotification(0, 10001, 0, " ... OK")
    End Sub

    ''' <summary>Sends the local file under the remote name, into the login's folder unless the name holds a path; an existing file is replaced.</summary>
    Public Sub SendFile(ByVal LocalFileName As String, ByVal RemoteFileName As String)
        Communication.MyNotification(0, 10001, -1, "Envoi du fichier " & IO.Path.GetFileName(LocalFileName))
        If Client.UploadFile(LocalFileName, RemoteFileName, FluentFTP.FtpRemoteExists.Overwrite) <> FluentFTP.FtpStatus.Success Then
            Throw New Exception("Echec de l'envoi du fichier " & LocalFileName)
        End If
        Communication.MyNotification(0, 10001, 0, " ... OK")
    End Sub

    ''' <summary>
    ''' Fetches the remote file into the local file. A remote name with * or ? fetches every file of
    ''' its folder that matches, each under its own name into the local folder (or the local file's folder).
    ''' </summary>
    Public Sub GetFile(ByVal LocalFileName As String, ByVal RemoteFileName As String)
        Dim Fichiers As New List(Of String)
        If RemoteFileName.IndexOfAny("*?".ToCharArray) < 0 Then
            Fichiers.Add(RemoteFileName)
        Else
            Dim Dossier As String = RemoteFileName.Substring(0, RemoteFileName.LastIndexOf("/") + 1)
            For Each Nom As String In ListeFichiers(If(Dossier = "", ".", Dossier))
                If Nom Like RemoteFileName.Substring(Dossier.Length) Then Fichiers.Add(Dossier & Nom)
            Next
            If Fichiers.Count = 0 Then Throw New Exception("Aucun fichier ne correspond à " & RemoteFileName)
            If Not IO.Directory.Exists(LocalFileName) Then LocalFileName = IO.Path.GetDirectoryName(IO.Path.GetFullPath(LocalFileName))
        End If
        For Each Fichier As String In Fichiers
            Dim Destination As String = If(IO.Directory.Exists(LocalFileName), IO.Path.Combine(LocalFileName, IO.Path.GetFileName(Fichier)), LocalFileName)
            Communication.MyNotification(0, 10001, -1, "Récupération du fichier " & Fichier)
            If Client.DownloadFile(Destination, Fichier, FluentFTP.FtpLocalExists.Overwrite) <> FluentFTP.FtpStatus.Success Then
                Throw New Exception("Echec de la récupération du fichier " & Fichier)
            End If
            Communication.MyNotification(0, 10001, 0, " ... OK")
        Next
    End Sub

    ''' <summary>Names of the files (not folders) in the remote folder.</summary>
    Private Function ListeFichiers(ByVal RemoteDirectory As String) As List(Of String)
        Return (From Element In Client.GetListing(RemoteDirectory) Where Element.Type = FluentFTP.FtpObjectType.File Select Element.Name).ToList()
    End Function

    ''' <summary>Closes the connection; does nothing when it was never opened.</summary>
    Public Sub Close()
        If Client.IsConnected Then Client.Disconnect()
        Client.Dispose()
    End Sub
End Class
