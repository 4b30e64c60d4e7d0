Imports System.Diagnostics
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading

''' <summary>
''' Hardware certificates from the program's start: a SoftHSM2 token made by
''' tests/servers/softhsm-token.sh (PIN 1234), a run folder laid out by runfolder/layout.sh from this
''' test's bin folder (its bp_etew.ini names SoftHSM2 in [PKCS11] PROVIDERS), the bank stand-in on a
''' free loopback port, and the program's windows answered with xdotool. Every process is stopped at
''' the end.
''' </summary>
Public Class HardwareCertificateTests
    Implements IDisposable

    ''' <summary>
    ''' The same library path goes into the profile's signing configuration and is the Provider the
    ''' detection test expects back, so both stay in step.
    ''' </summary>
    Private Const Bibliotheque As String = "/usr/lib/softhsm/libsofthsm2.so"
    ''' <summary>
    ''' Starts at the test's bin folder. The constructor walks it up to the first ancestor that
    ''' holds 002_WindowsApplication1/runfolder/layout.sh, so from then on it is the root that
    ''' Chemin resolves against.
    ''' </summary>
    Private ReadOnly mRacine As DirectoryInfo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
    ''' <summary>
    ''' The folder has a fresh name for each instance, so runs never share a run folder, token or
    ''' bank folder. Dispose deletes this one folder, which removes all three at once.
    ''' </summary>
    Private ReadOnly mDossier As String = Path.Combine(Path.GetTempPath(), "hardware-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mRun As String = Path.Combine(mDossier, "run")
    Private ReadOnly mJeton As String = Path.Combine(mDossier, "jeton")
    Private ReadOnly mBanque As String = Path.Combine(mDossier, "banque")
    ''' <summary>
    ''' Read once from the token's cert.der. Its serial number and raw bytes build the PKCS11
    ''' configuration, and the bank is expected to hold those same bytes, in base64, as A005.
    ''' </summary>
    Private ReadOnly mCertificat As X509Certificate2
    ''' <summary>
    ''' Holds the program started last by Demarrer. Fin, Fenetre and Dispose all act on this one
    ''' handle, so each new start replaces the previous one.
    ''' </summary>
    Private mProgramme As Process
    ''' <summary>
    ''' Set only by Banque and read by Ordre, so Banque must run before any EBICS order is built.
    ''' </summary>
    Private mUrl As String

    Public Sub New()
        While Not File.Exists(Path.Combine(mRacine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"))
            mRacine = mRacine.Parent
        End While
        ' The order matters: the run folder is laid out first, then the token is made, and only
        ' after that is cert.der, which the token script writes, loaded.
        Executer("sh", Chemin("002_WindowsApplication1/runfolder/layout.sh") & " """ & mRun & """ """ & AppDomain.CurrentDomain.BaseDirectory & """")
        Executer("sh", Chemin("tests/servers/softhsm-token.sh") & " """ & mJeton & """")
        mCertificat = New X509Certificate2(Path.Combine(mJeton, "cert.der"))
    End Sub

    ''' <summary>
    ''' Quotes the whole path so the shell receives it as a single argument even when it contains
    ''' spaces.
    ''' </summary>
    Private Function Chemin(ByVal relatif As String) As String
        Return """" & Path.Combine(mRacine.FullName, relatif) & """"
    End Function

    Private Shared Function Executer(ByVal programme As String, ByVal arguments As String) As String
        Using outil As Process = Process.Start(New ProcessStartInfo(programme, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Standard output is read asynchronously before waiting, so a tool that fills the pipe
            ' cannot block WaitForExit.
            Dim sortie As Tasks.Task(Of String) = outil.StandardOutput.ReadToEndAsync()
            If Not outil.WaitForExit(120000) Then outil.Kill()
            ' AndAlso checks HasExited before ExitCode is read, because ExitCode is not available
            ' on a process that is still running. Any timeout or non-zero exit fails the test,
            ' with the command line as the message.
            Assert.True(outil.HasExited AndAlso outil.ExitCode = 0, programme & " " & arguments)
            Return sortie.Result.Trim()
        End Using
    End Function

    Private Sub Demarrer(ByVal arguments As String, Optional ByVal configuration As String = Nothing)
        Dim info As New ProcessStartInfo("mono", "WindowsApplication1.exe " & arguments) With {.UseShellExecute = False, .WorkingDirectory = mRun}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        ' When configuration is Nothing the token's own softhsm2.conf is used. The detection test
        ' passes a conf whose token folder is empty, to give a run with no token.
        info.EnvironmentVariables("SOFTHSM2_CONF") = If(configuration, Path.Combine(mJeton, "softhsm2.conf"))
        mProgramme = Process.Start(info)
    End Sub

    Private Sub Fin()
        ' Waits up to one minute. A program still stuck on an unanswered window fails here, and so
        ' does one that exits with a code other than 0.
        Assert.True(mProgramme.WaitForExit(60000), "the program did not end")
        Assert.Equal(0, mProgramme.ExitCode)
    End Sub

    ''' <summary>The program's visible window of that name, waited for up to a minute.</summary>
    Private Function Fenetre(ByVal nom As String) As String
        Dim limite As DateTime = DateTime.Now.AddSeconds(60)
        Do
            ' Searches only the visible windows of the program's own process. nom is treated as a
            ' pattern, which is why callers anchor titles with ^ and $.
            Dim trouve = Process.Start(New ProcessStartInfo("xdotool", "search --pid " & mProgramme.Id & " --onlyvisible --name """ & nom & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim sortie As Tasks.Task(Of String) = trouve.StandardOutput.ReadToEndAsync()
            If Not trouve.WaitForExit(10000) Then trouve.Kill()
            ' When several windows match, only the first id is used.
            Dim id As String = sortie.Result.Split(ControlChars.Lf)(0).Trim()
            If id <> "" Then Return id
            ' Polls every 300 ms and stops with a failure once the minute is past or the program
            ' has exited without showing the window.
            Assert.True(DateTime.Now < limite AndAlso Not mProgramme.HasExited, "no window " & nom)
            Thread.Sleep(300)
        Loop
    End Function

    ''' <summary>Answers the window of that name with its default button.</summary>
    Private Sub Valider(ByVal nom As String)
        ' windowfocus --sync waits until the window actually has focus, so the Return key reaches
        ' that window and no other.
        Executer("xdotool", "windowfocus --sync " & Fenetre(nom) & " key Return")
    End Sub

    ''' <summary>Clicks the button of that name.</summary>
    Private Sub Cliquer(ByVal nom As String)
        ' Moves the pointer 10 pixels in from the found window's top-left corner and clicks there.
        Executer("xdotool", "mousemove --window " & Fenetre(nom) & " 10 10 click 1")
    End Sub

    ''' <summary>Types the PIN into FormPasswordEBICS, whose password box has the focus.</summary>
    Private Sub Pin(ByVal code As String, Optional ByVal titre As String = "^Mot de passe requis$")
        Executer("xdotool", "windowfocus --sync " & Fenetre(titre) & " type " & code)
        ' Return is sent as a separate call, to whichever window has focus after the PIN has been
        ' typed.
        Executer("xdotool", "key Return")
    End Sub

    ''' <summary>The bank stand-in, its server row and the _DEFAULT_ profile signing with the token's certificate.</summary>
    Private Sub Banque()
        If Not Directory.Exists(Path.Combine(mRacine.FullName, "stubs", "Bank", "bin")) Then Executer("dotnet", "build " & Chemin("stubs/Bank/Bank.vbproj") & " -nologo -v q")
        Dim ecoute As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        ecoute.Start()
        Dim port As Integer = CType(ecoute.LocalEndpoint, System.Net.IPEndPoint).Port
        ecoute.Stop()
        Executer("bash", Chemin("stubs/Bank/start-bank.sh") & " " & port & " """ & mBanque & """")
        mUrl = "http://127.0.0.1:" & port & "/ebics"
        ' Ends with a slash because the file names are appended directly, as in key/auth.p12.
        Dim cle As String = Path.Combine(mRun, "key") & "/"
        Base("INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (?, ?, ?, ?)", 1, "BANQUE", "30001", "EBICS")
        Base("INSERT INTO SERV_EBICS (ID_SERVEUR, URL, HOSTID, PAYS, VERSION_SERV, PROFIL_T_ALLER, PROFIL_T_RETOUR) VALUES (?, ?, ?, ?, ?, ?, ?)", 1, mUrl, "HOSTLOC", "FR", "2.4", 0, 0)
        ' Authentication and encryption keys stay in PKCS12 files. Only signing goes to the token,
        ' through PKCS11 with its CN, serial number, provider library and the certificate in
        ' base64.
        Base("INSERT INTO SERV_EBICS_PROFIL (ID_PROFIL, ID_SERVEUR, NOM_PROFIL_SE, USERID, PARTNERID, CERT_AUTH_CONFIG, CERT_ENCR_CONFIG, CERT_SIGN_CONFIG) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
             1, 1, "_DEFAULT_", "USER1", "PARTNER1", "PKCS12;" & cle & "auth.p12", "PKCS12;" & cle & "encr.p12",
             "PKCS11;CN=Token Tests;SN=" & mCertificat.SerialNumber & ";Provider=" & Bibliotheque & ";PEM=" & Convert.ToBase64String(mCertificat.RawData))
    End Sub

    Private Sub Base(ByVal sql As String, ByVal ParamArray valeurs() As Object)
        BaseDeTest.Executer(Path.Combine(mRun, "Donnees", "SE_ETEW.accdb"), sql, valeurs)
    End Sub

    Private Function Ordre(ByVal type As String) As String
        Return "/ebi+ordertype=" & type & ";URL=" & mUrl & ";HostId=HOSTLOC;Profil_ebics=_DEFAULT_;server_name=BANQUE"
    End Function

    ''' <summary>The keys the bank holds for the subscriber, by version (A005, X002, E002).</summary>
    Private Function CleBanque(ByVal version As String) As String
        Dim ligne = File.ReadAllLines(Path.Combine(mBanque, "subscribers", "HOSTLOC", "PARTNER1", "USER1.txt")).FirstOrDefault(Function(l) l.StartsWith(version & "="))
        ' For "A005", a line A005=xyz gives xyz via Substring(5). If no line matches, Substring on
        ' an empty string throws, so a missing key fails the test.
        Return If(ligne, "").Substring(version.Length + 1)
    End Function

    ''' <summary>INITIALISATION (INI and HIA) then HPB, each with the right PIN.</summary>
    Private Sub Initialiser()
        ' Upload and renewal both need the bank keys, so each of those tests first exchanges them.
        ' Each step asks for the PIN, and HPB then asks for a Oui confirmation.
        Demarrer(Ordre("INITIALISATION"))
        Pin("1234")
        Valider("^Confirmation de reception des certificats$")
        Fin()
        Demarrer(Ordre("HPB"))
        Pin("1234")
        Cliquer("^Oui$")
        Fin()
    End Sub

    <Fact>
    Public Sub DetectionWritesTheTokenCertificateIntoTheFolderAndSaysWhenThereIsNoToken()
        Dim sortie As String = Path.Combine(mDossier, "sortie")
        Directory.CreateDirectory(sortie)
        ' The whole /pathcreation= argument is quoted so the folder path reaches the program as
        ' one argument.
        Demarrer("/detectionpkcs11 ""/pathcreation=" & sortie & """")
        Fin()
        ' Each line is a certificate configuration as the EBICS profiles hold it.
        Dim ligne As String = Assert.Single(File.ReadAllLines(Path.Combine(sortie, "ListeCertificats.txt")), Function(l) l.StartsWith("PKCS11;"))
        ' The line is parsed with the program's own CLSParamCertificat, to check that every field
        ' of the written configuration reads back as expected.
        Dim parametres As New Classes_Teletransmission_EBICS.CLSParamCertificat(ligne)
        Assert.Equal("PKCS11", parametres.Type_Certificat)
        Assert.Equal("Token Tests", parametres.CN)
        Assert.Equal(Bibliotheque, parametres.Provider)
        Assert.Equal(Convert.ToBase64String(mCertificat.RawData), parametres.Certificate)

        Dim vide As String = Path.Combine(mDossier, "vide")
        Directory.CreateDirectory(Path.Combine(vide, "tokens"))
        ' Points SoftHSM2 at an empty token folder. The program then shows a message, answered
        ' with OK, and writes no PKCS11 line.
        File.WriteAllText(Path.Combine(vide, "softhsm2.conf"), "directories.tokendir = " & Path.Combine(vide, "tokens") & vbLf & "objectstore.backend = file" & vbLf)
        Demarrer("/detectionpkcs11 ""/pathcreation=" & sortie & """", Path.Combine(vide, "softhsm2.conf"))
        Valider("^OK$")
        Fin()
        Assert.DoesNotContain(File.ReadAllLines(Path.Combine(sortie, "ListeCertificats.txt")), Function(l) l.StartsWith("PKCS11;"))
    End Sub

    <Fact>
    Public Sub DetectionIntoAFolderThatDoesNotExistShowsTheErrorAndEnds()
        Demarrer("/detectionpkcs11 ""/pathcreation=" & Path.Combine(mDossier, "absent") & """")
        ' Even after the error message the program is expected to exit with code 0.
        Valider("^OK$")
        Fin()
    End Sub

    <Fact>
    Public Sub InitialisationRefusesAWrongPinThenSendsTheTokenCertificateToTheBank()
        Banque()
        Demarrer(Ordre("INITIALISATION"))
        ' A wrong PIN brings up a title that starts with "Mot de passe erron". The pattern stops
        ' before the accented letters, and after that window the PIN is asked for again.
        Pin("0000")
        Valider("^Mot de passe erron")
        Pin("1234")
        Valider("^Confirmation de reception des certificats$")
        Fin()
        ' The bank must hold exactly the token's certificate as A005. For X002 the test only
        ' checks that some value is present.
        Assert.Equal(Convert.ToBase64String(mCertificat.RawData), CleBanque("A005"))
        Assert.NotEqual("", CleBanque("X002"))
    End Sub

    <Fact>
    Public Sub UploadSignedOnTheTokenIsAcceptedByTheBank()
        Banque()
        Initialiser()
        Dim virement As String = Path.Combine(mDossier, "virement.txt")
        File.WriteAllText(virement, "0302    0000001  VIREMENT" & vbCrLf)
        Base("INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
             1, 1, "Virements", virement, "EBICS", "A", "non", "0")
        Base("INSERT INTO OPE_EBICS (ID_OPERATION, ORDER_TYPE, _PARAMETERS, FILE_FORMAT) VALUES (?, ?, ?, ?)", 1, "FUL", "", "pain.001.001.03")
        ' /ido+1 runs operation 1, the FUL upload inserted above. The bank files it under
        ' inbox/pain.001.001.03.
        Demarrer("/ido+1")
        Pin("1234")
        Cliquer("^Quitter$")
        Fin()
        ' The bank keeps an upload only once its A005 signature verifies with the token's certificate.
        Dim recu As String = Assert.Single(Directory.GetFiles(Path.Combine(mBanque, "inbox", "pain.001.001.03")))
        Assert.Equal(File.ReadAllBytes(virement), File.ReadAllBytes(recu))
    End Sub

    <Fact>
    Public Sub RenewalFromACommandFileReplacesTheKeysAtTheBank()
        Banque()
        Initialiser()
        Dim cle As String = Path.Combine(mRun, "key") & "/"
        ' Only the authentication and encryption keys are renewed. The signing configuration is
        ' copied onto its _NEW column, so it stays on the token.
        Base("UPDATE SERV_EBICS_PROFIL SET CERT_AUTH_CONFIG_NEW = ?, CERT_ENCR_CONFIG_NEW = ?, CERT_SIGN_CONFIG_NEW = CERT_SIGN_CONFIG", "PKCS12;" & cle & "auth2.p12", "PKCS12;" & cle & "encr2.p12")
        Dim commandes As String = Path.Combine(mDossier, "renouvellement.txt")
        File.WriteAllText(commandes, Ordre("HCS") & vbCrLf)
        ' The certificate is chosen by the token's CN. The test expects the command file to be
        ' deleted once its HCS order has run.
        Demarrer("/renewcerthard+ ""certificate=Token Tests;file=" & commandes & """")
        Pin("1234", "^Mot de passe requis pour les nouveaux certificats$")
        Valider("^Confirmation de renouvellement des certificats$")
        Fin()
        Assert.False(File.Exists(commandes))
        ' The new authentication and encryption certificates are made with the PIN and sent by HCS.
        Assert.Equal(Convert.ToBase64String(New X509Certificate2(cle & "auth2.p12", "1234").RawData), CleBanque("X002"))
        Assert.Equal(Convert.ToBase64String(New X509Certificate2(cle & "encr2.p12", "1234").RawData), CleBanque("E002"))
    End Sub

    <Fact>
    Public Sub SigningTakesTheTokenPinAmongTheCachedPasswords()
        ' This test runs inside the test process, so SoftHSM2 has to find its configuration here,
        ' and IniFile has to point at the run folder's bp_etew.ini.
        Environment.SetEnvironmentVariable("SOFTHSM2_CONF", Path.Combine(mJeton, "softhsm2.conf"))
        General.IniFile = Path.Combine(mRun, "bp_etew.ini")
        Dim config As String = "PKCS11;CN=Token Tests;SN=" & mCertificat.SerialNumber & ";Provider=" & Bibliotheque & ";PEM=" & Convert.ToBase64String(mCertificat.RawData)
        ' Another certificate's password was cached first.
        Classes_Teletransmission_EBICS.gListeClsPassword.Clear()
        ' An entry for the same profile but a different certificate comes first, so the signature
        ' succeeds only if the lookup matches the certificate configuration as well as the
        ' profile.
        Classes_Teletransmission_EBICS.gListeClsPassword.Add(New Classes_Teletransmission_EBICS.CLSPassword With {.profil = "_DEFAULT_", .CertificateConfig = "PKCS12;" & Path.Combine(mRun, "key", "auth.p12"), .password = "autre"})
        Classes_Teletransmission_EBICS.gListeClsPassword.Add(New Classes_Teletransmission_EBICS.CLSPassword With {.profil = "_DEFAULT_", .CertificateConfig = config, .password = "1234"})
        Dim zaldalix As New ClsZALDALIX() With {.Params_Sign = New Classes_Teletransmission_EBICS.CLSParamCertificat(config)}
        Dim donnees As Byte() = Text.Encoding.ASCII.GetBytes("0302    0000001  VIREMENT")
        Assert.Equal(0, zaldalix.ZaldaLix_Generate_Signature(donnees))
        ' The signature must verify as SHA256 RSA against the public key of the token's
        ' certificate.
        Assert.True(CType(mCertificat.PublicKey.Key, Security.Cryptography.RSACryptoServiceProvider).VerifyData(donnees, "SHA256", zaldalix.Signature))
        Dim fichier As String = Path.Combine(mDossier, "virement.txt")
        File.WriteAllBytes(fichier, donnees)
        ' The overload that takes a file path must also return 0 for the same bytes.
        Assert.Equal(0, zaldalix.ZaldaLix_Generate_Signature(fichier))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If mProgramme IsNot Nothing Then
            ' The program is killed if it is still running, then waited for, so the folder delete
            ' below is not blocked by a live process.
            If Not mProgramme.HasExited Then mProgramme.Kill()
            mProgramme.WaitForExit(10000)
        End If
        Dim pid As String = Path.Combine(mBanque, "bank.pid")
        If File.Exists(pid) Then
            Try
                Using banque As Process = Process.GetProcessById(CInt(File.ReadAllText(pid).Trim()))
                    banque.Kill()
                    banque.WaitForExit(10000)
                End Using
            Catch ex As ArgumentException
            End Try
        End If
        Try
            ' An IOException while deleting is ignored, so cleanup never fails a test.
            Directory.Delete(mDossier, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
