''' <summary>
''' SFTP client of the FTP and SwiftNet operations whose mode is SFTP, through SSH.NET, with the
''' login and password of the server row. A port of 0 takes port 22.
''' </summary>
Public Class CLS_SFTP
    Public Enum TSens
        Upload
        Download
    End Enum

    Public Sens As TSens
    Public RemoteFileName As String

    Private Connexion As SshConnectionInfo
    Private ReadOnly Client As Renci.SshNet.SftpClient

    Public Sub New(ByVal HostAddress As String, ByVal HostPort As Integer, ByVal Userlogin As String, ByVal Userpassword As String)
        Connexion.Host = HostAddress
        Connexion.User = Userlogin
        Connexion.Pass = Userpassword
        Client = New Renci.SshNet.SftpClient(Connexion.Host, If(HostPort = 0, 22, HostPort), Connexion.User, Connexion.Pass)
    End Sub

    Public Sub Connect()
        Communication.MyNotification(0, 10001, -1, "Connexion au serveur " & Connexion.Host)
        Client.Connect()
        Communication.MyNotification(0, 10001, 0, " ... OK")
    End Sub

    ''' <summary>Sends the local file under the remote name, into the login's folder unless the name holds a path; an existing file is replaced.</summary>
    Public Sub SendFile(ByVal LocalFileName As String, ByVal RemoteFileName As String)
        Communication.MyNotification(0, 10001, -1, "Envoi du fichier " & IO.Path.GetFileName(LocalFileName))
        Using Flux As IO.Stream = IO.File.OpenRead(LocalFileName)
            Client.UploadFile(Flux, RemoteFileName, True)
        End Using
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
            For Each Nom As String In GetFileList(If(Dossier = "", ".", Dossier))
                If Nom Like RemoteFileName.Substring(Dossier.Length) Then Fichiers.Add(Dossier & Nom)
            Next
            If Fichiers.Count = 0 Then Throw New Exception("Aucun fichier ne correspond à " & RemoteFileName)
            If Not IO.Directory.Exists(LocalFileName) Then LocalFileName = IO.Path.GetDirectoryName(IO.Path.GetFullPath(LocalFileName))
        End If
        For Each Fichier As String In Fichiers
            Dim Destination As String = If(IO.Directory.Exists(LocalFileName), IO.Path.Combine(LocalFileName, IO.Path.GetFileName(Fichier)), LocalFileName)
            Communication.MyNotification(0, 10001, -1, "Récupération du fichier " & Fichier)
            Try
                Using Flux As IO.Stream = IO.File.Create(Destination)
                    Client.DownloadFile(Fichier, Flux)
                End Using
            Catch
                IO.File.Delete(Destination)
                Throw
            End Try
            Communication.MyNotification(0, 10001, 0, " ... OK")
        Next
    End Sub

    ''' <summary>Names of the files (not folders) in the remote folder.</summary>
    Public Function GetFileList(ByVal RemoteDirectory As String) As List(Of String)
        Return (From Element In Client.ListDirectory(RemoteDirectory) Where Element.IsRegularFile Select Element.Name).ToList()
    End Function

    ''' <summary>Closes the connection; does nothing when it was never opened.</summary>
    Public Sub Close()
        If Client.IsConnected Then Client.Disconnect()
        Client.Dispose()
    End Sub
End Class
