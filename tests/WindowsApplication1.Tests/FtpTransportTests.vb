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

    ''' <summary>A port out of range makes the SFTP client refuse to be built: the operation ends with the error.</summary>
    <Fact>
    Public Sub Port_Hors_Limites_Rend_Une_Erreur_En_SFTP()
        Assert.StartsWith("Erreur : ", Executer("SFTP", 99999, "ftptest", Path.Combine(Path.GetTempPath(), "ftp-test-port.bin"), "test-port.bin", TSens.Upload))
    End Sub

    ''' <summary>Runs the program or tool in the folder; one that has not ended within two minutes is killed.</summary>
    Private Shared Sub Lancer(ByVal Programme As String, ByVal Arguments As String, ByVal Dossier As String)
        Dim Info As New Diagnostics.ProcessStartInfo(Programme, Arguments) With {.UseShellExecute = False, .WorkingDirectory = Dossier}
        Info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using Processus As Diagnostics.Process = Diagnostics.Process.Start(Info)
            If Not Processus.WaitForExit(120000) Then Processus.Kill()
        End Using
    End Sub

    ''' <summary>
    ''' A run folder laid out by runfolder/layout.sh in that folder, with SwiftNet server 7 (that port,
    ''' login and password, mode), its operation 7 sending REMISES\pain.xml and its operation 8
    ''' receiving into AFB under that name. Gives the base SE_ETEW.
    ''' </summary>
    Private Shared Function DossierSwiftNet(ByVal Run As String, ByVal Port As Integer, ByVal Login As String, ByVal Mode As String, ByVal Recu As String) As String
        Dim Racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(Racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"))
            Racine = Racine.Parent
        End While
        Lancer("sh", """" & Path.Combine(Racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh") & """ """ & Run & """ """ & AppDomain.CurrentDomain.BaseDirectory & """", Racine.FullName)
        Dim Remise As String = Path.Combine(Run, "REMISES", "pain.xml")
        File.WriteAllText(Remise, "<Document>virement</Document>")
        Dim Base As String = Path.Combine(Run, "Donnees", "SE_ETEW.accdb")
        BaseDeTest.Executer(Base, "INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, TYPE_SERVEUR) VALUES (?, ?, ?)", 7, "SWIFT", "SWIFTNet")
        For Each Ligne As Object() In {New Object() {7, "ENVOI", Remise, "A", "pain.001.001.03"}, New Object() {8, "RECEPTION", Path.Combine(Run, "AFB", Recu), "R", "camt.053.001.02"}}
            BaseDeTest.Executer(Base, "INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                                Ligne(0), 7, Ligne(1), Ligne(2), "SWIFTNet", Ligne(3), "non", "0")
            BaseDeTest.Executer(Base, "INSERT INTO OPE_SWIFT VALUES (?, ?, ?, ?, ?, ?, ?, NULL)", Ligne(0), Ligne(4), "cn=banque", "swift.corp.fa", "SwCompression=None", "cn=client", "BANKFRPPXXX")
        Next
        BaseDeTest.Executer(Base, "INSERT INTO SERV_SWIFT VALUES (?, ?, ?, ?, ?, ?)", 7, "localhost", Port.ToString(), Login, Login, Mode)
        Return Base
    End Function

    ''' <summary>A SwiftNet package at that path as a bank puts it: releve.xml and the .par that names it.</summary>
    Private Shared Sub Paquet(ByVal Chemin As String, ByVal Contenu As Byte())
        File.Delete(Chemin)
        Using Archive As New IO.Compression.ZipArchive(File.Create(Chemin), IO.Compression.ZipArchiveMode.Create)
            Using Flux As Stream = Archive.CreateEntry("releve.xml").Open()
                Flux.Write(Contenu, 0, Contenu.Length)
            End Using
            Using Ecrivain As New StreamWriter(Archive.CreateEntry("releve.xml.par").Open())
                Ecrivain.Write("<Parameters xmlns=""urn:swift:sag:xsd:fta.param.1.0""><RequestDetails><LogicalName>releve.xml</LogicalName><FileInfo>SwCompression=None</FileInfo></RequestDetails></Parameters>")
            End Using
        End Using
    End Sub

    ''' <summary>The package that the program sent: the file, its .bic and its .par.</summary>
    Private Shared Sub VerifierPaquetEnvoye(ByVal Chemin As String)
        Using Archive As New IO.Compression.ZipArchive(File.OpenRead(Chemin))
            Assert.Equal({"pain.xml", "pain.xml.bic", "pain.xml.par"}, Archive.Entries.Select(Function(E) E.Name).OrderBy(Function(N) N).ToArray())
            Using Lecteur As New StreamReader(Archive.GetEntry("pain.xml").Open())
                Assert.Equal("<Document>virement</Document>", Lecteur.ReadToEnd())
            End Using
            Using Lecteur As New StreamReader(Archive.GetEntry("pain.xml.bic").Open())
                Assert.Equal("BANKFRPPXXX", Lecteur.ReadToEnd())
            End Using
        End Using
    End Sub

    Private Shared Function Journal(ByVal Run As String) As String
        Return String.Concat(Directory.GetFiles(Path.Combine(Run, "LogCommunication")).Select(Function(F) File.ReadAllText(F)))
    End Function

    ''' <summary>
    ''' A SwiftNet server over SFTP from the program's start, in a run folder laid out by
    ''' runfolder/layout.sh: /ope+ sends the package (file, .par, .bic) into /duCLIENT, /ido+ of the
    ''' reception fetches what waits in /versCLIENT and unpacks it into TempSwifnet; a package
    ''' without its .par ends the reception with that error.
    ''' </summary>
    <Fact>
    Public Sub SwiftNet_Envoi_Et_Reception_Depuis_Le_Demarrage()
        Dim Run As String = Path.Combine(Path.GetTempPath(), "swift-" & Guid.NewGuid().ToString("N"))
        DossierSwiftNet(Run, 2222, "swifttest", "SFTP", "recu.xml")
        Dim Depot As String = Path.Combine(DossierServeurs, "swift", "duCLIENT")
        For Each Ancien As String In Directory.GetFiles(Depot)
            File.Delete(Ancien)
        Next

        Lancer("mono", "WindowsApplication1.exe /ope+" & Path.Combine(Run, "REMISES", "pain.xml") & " /profils+_DEFAULT_ /auto+ /service", Run)
        VerifierPaquetEnvoye(Directory.GetFiles(Depot, "pain_xml-*.zip").Single())

        Paquet(Path.Combine(DossierServeurs, "swift", "versCLIENT", "releve.zip"), Text.Encoding.UTF8.GetBytes("<Document>releve</Document>"))
        Lancer("mono", "WindowsApplication1.exe /ido+8 /profils+_DEFAULT_ /auto+ /service", Run)
        Assert.Equal({"releve.xml"}, Directory.GetFiles(Path.Combine(Run, "TempSwifnet")).Select(Function(F) Path.GetFileName(F)).ToArray())
        Assert.Equal("<Document>releve</Document>", File.ReadAllText(Path.Combine(Run, "TempSwifnet", "releve.xml")))
        Assert.Contains("pain.xml envoyé avec succès", Journal(Run))
        Assert.Contains("recu.xml reçu avec succès", Journal(Run))

        Dim SansPar As String = Path.Combine(DossierServeurs, "swift", "versCLIENT", "sans-par.zip")
        Using Archive As New IO.Compression.ZipArchive(File.Create(SansPar), IO.Compression.ZipArchiveMode.Create)
            Archive.CreateEntry("releve.xml").Open().WriteByte(60)
        End Using
        Lancer("mono", "WindowsApplication1.exe /ido+8 /profils+_DEFAULT_ /auto+ /service", Run)
        File.Delete(SansPar)
        Assert.Contains("fichier PAR absent ou illisible", Journal(Run))
        Directory.Delete(Run, True)
    End Sub

    ''' <summary>
    ''' A SwiftNet server over FTPS (explicit TLS) from the program's start, in a run folder whose path
    ''' holds a dot, as a user folder such as jean.dupont does: /ope+ puts the package under the
    ''' operation's file name; /ido+ of the reception fetches the package named as its file into AFB
    ''' and unpacks it there, byte for byte. A receiving mode this branch does not take is named.
    ''' </summary>
    <Fact>
    Public Sub SwiftNet_Ftps_Depuis_Un_Dossier_Dont_Le_Chemin_A_Un_Point()
        Dim Run As String = Path.Combine(Path.GetTempPath(), "jean.dupont-" & Guid.NewGuid().ToString("N"))
        Dim Base As String = DossierSwiftNet(Run, 2122, "ftptest", "FTPS", "swift-releve.zip")
        Dim Depose As String = Path.Combine(DossierServeurs, "ftp", "pain.xml")
        File.Delete(Depose)

        Lancer("mono", "WindowsApplication1.exe /ope+" & Path.Combine(Run, "REMISES", "pain.xml") & " /profils+_DEFAULT_ /auto+ /service", Run)
        VerifierPaquetEnvoye(Depose)

        Dim Releve As Byte() = Text.Encoding.GetEncoding(1252).GetBytes("<Document>relevé" & vbCrLf & vbTab & "</Document>" & vbCrLf)
        Paquet(Path.Combine(DossierServeurs, "ftp", "swift-releve.zip"), Releve)
        Lancer("mono", "WindowsApplication1.exe /ido+8 /profils+_DEFAULT_ /auto+ /service", Run)
        Assert.Equal({"releve.xml"}, Directory.GetFiles(Path.Combine(Run, "AFB")).Select(Function(F) Path.GetFileName(F)).ToArray())
        Assert.Equal(Releve, File.ReadAllBytes(Path.Combine(Run, "AFB", "releve.xml")))
        Assert.Contains("swift-releve.zip reçu avec succès", Journal(Run))

        BaseDeTest.Executer(Base, "UPDATE SERV_SWIFT SET MODE_CONNEXION = ?", "FTPS_IMPLICITTLS")
        Lancer("mono", "WindowsApplication1.exe /ido+8 /profils+_DEFAULT_ /auto+ /service", Run)
        Assert.Contains("Mode de transfert non reconnu (FTPS_IMPLICITTLS)", Journal(Run))
        Directory.Delete(Run, True)
    End Sub
End Class
