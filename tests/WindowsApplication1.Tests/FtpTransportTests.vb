''' <summary>
''' FTP operations as the communication window runs them (Ftps.FTPS_Main, or SFtp_Module.SFTP_Main
''' when the mode is SFTP), against the loopback servers of tests/servers/start-ftp-servers.sh,
''' whose folder is FTP_TEST_DIR (default /srv/ftp-tests).
''' </summary>
Public Class FtpTransportTests
    Private Shared ReadOnly DossierServeurs As String = If(Environment.GetEnvironmentVariable("FTP_TEST_DIR"), "/srv/ftp-tests")

    Private Shared Function Executer(ByVal Mode As String, ByVal Port As Integer, ByVal MotDePasse As String, ByVal Fichier As String, ByVal Distant As String, ByVal Sens As TSens) As String
        Dim Operation As New Communication.TOperation
        Operation.Fichier = Fichier
        With Operation.Cls_Param_FTP
            .HostAddress = "localhost"
            .HostPort = Port
            .Userlogin = "ftptest"
            .Userpassword = MotDePasse
            .Mode_connexion = Mode
            .RemoteFileName = Distant
            .Sens = Sens
        End With
        If Mode = "SFTP" Then Return SFtp_Module.SFTP_Main(Operation)
        Return Ftps.FTPS_Main(Operation)
    End Function

    <Theory>
    <InlineData("FTP", 2121, "ftp")>
    <InlineData("FTPS_EXPLICITTLS", 2122, "ftp")>
    <InlineData("FTPS_IMPLICITTLS", 2990, "ftp")>
    <InlineData("SFTP", 2222, "sftp")>
    Public Sub Envoi_Reception_Et_Mot_De_Passe_Refuse(ByVal Mode As String, ByVal Port As Integer, ByVal DossierServeur As String)
        Dim Contenu(70000) As Byte
        Call New Random(Port).NextBytes(Contenu)
        Dim Local As String = Path.Combine(Path.GetTempPath(), "ftp-test-" & Mode & ".bin")
        Dim Distant As String = "test-" & Mode & ".bin"
        File.WriteAllBytes(Local, Contenu)
        File.Delete(Path.Combine(DossierServeurs, DossierServeur, Distant))

        Assert.Equal("OK", Executer(Mode, Port, "ftptest", Local, Distant, TSens.Upload))
        Assert.Equal(Contenu, File.ReadAllBytes(Path.Combine(DossierServeurs, DossierServeur, Distant)))

        File.Delete(Local)
        Assert.Equal("OK", Executer(Mode, Port, "ftptest", Local, Distant, TSens.Download))
        Assert.Equal(Contenu, File.ReadAllBytes(Local))

        Dim Resultat As String = Executer(Mode, Port, "mauvais", Local, Distant, TSens.Upload)
        Assert.StartsWith("Erreur : ", Resultat)
    End Sub

    <Theory>
    <InlineData("FTP", 2121, "ftp")>
    <InlineData("SFTP", 2222, "sftp")>
    Public Sub Reception_Par_Masque_Dans_Un_Dossier(ByVal Mode As String, ByVal Port As Integer, ByVal DossierServeur As String)
        Dim Dossier As String = Path.Combine(Path.GetTempPath(), "ftp-test-masque-" & Mode)
        Directory.CreateDirectory(Dossier)
        For Each Nom As String In {"releve-1.txt", "releve-2.txt", "autre.txt"}
            File.WriteAllText(Path.Combine(DossierServeurs, DossierServeur, Nom), Nom)
            File.Delete(Path.Combine(Dossier, Nom))
        Next

        Assert.Equal("OK", Executer(Mode, Port, "ftptest", Dossier, "releve-*.txt", TSens.Download))
        Assert.Equal({"releve-1.txt", "releve-2.txt"}, Directory.GetFiles(Dossier).Select(Function(F) Path.GetFileName(F)).OrderBy(Function(F) F).ToArray())
        Assert.Equal("releve-2.txt", File.ReadAllText(Path.Combine(Dossier, "releve-2.txt")))

        Assert.StartsWith("Erreur : ", Executer(Mode, Port, "ftptest", Dossier, "aucun-*.txt", TSens.Download))
    End Sub
End Class
