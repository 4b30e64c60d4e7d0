Imports System.Data.Common
Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' The EBICS 3.0 (H005) jobs as the program runs them from its start: a run folder laid out by
''' runfolder/layout.sh from this test's bin folder, the bank stand-in started by
''' stubs/Bank/start-bank.sh from its build output on a free loopback port (its certificates
''' white-listed, downloads cut in segments of 2000 characters), then
''' "mono WindowsApplication1.exe /ebi+... /auto+" or "/ope+file /service" on servers whose
''' SERV_EBICS row says VERSION_SERV "3.0". Message boxes are answered with xdotool; each
''' subscriber has its own server, partner and PKCS#12 files, made by the program's own
''' ZaldaLix_Generate_Certificate so that no certificate form shows.
''' </summary>
Public Class BanqueEbics30
    Implements IDisposable

    ''' <summary>
    ''' This password protects every PKCS#12 file made by Abonne and the tests, and it is stored in
    ''' MOT_DE_PASSE.
    ''' </summary>
    Public Const MotDePasse As String = "secret30"
    ''' <summary>
    ''' The folder is named by a new GUID and removed by Dispose.
    ''' </summary>
    Public ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "ebics30-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The bank folder holds what the tests read: bank.ini, bank.log, bank.pid, inbox, outbox,
    ''' subscribers, journal.txt and bank-keys.xml.
    ''' </summary>
    Public ReadOnly Banque As String = Path.Combine(Dossier, "banque")
    Public ReadOnly Url As String
    ''' <summary>
    ''' Stays 0 until Partage makes the shared subscriber.
    ''' </summary>
    Private mPret As Integer

    Public Sub New()
        ' Climbs from the bin folder to the folder that holds runfolder/layout.sh, which is the
        ' root for the scripts below.
        Dim racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"))
            racine = racine.Parent
        End While
        Executer("sh", Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"), Dossier, AppDomain.CurrentDomain.BaseDirectory)
        Directory.CreateDirectory(Banque)
        ' Written before the bank starts. Btd's 40-record statement, at 122 characters a record (2
        ' + 5 + 113 + CRLF), comes to 4880 characters against this size of 2000.
        File.WriteAllText(Path.Combine(Banque, "bank.ini"), "segment_size=2000" & vbLf)
        ' Port 0 lets the system pick a free port. The listener is released so the bank can bind
        ' it.
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        libre.Start()
        Dim port As Integer = CType(libre.LocalEndpoint, IPEndPoint).Port
        libre.Stop()
        Url = "http://127.0.0.1:" & port & "/ebics"
        ' start-bank.sh must exit 0 while the bank keeps running; Dispose later finds the bank
        ' through bank.pid.
        Assert.Equal(0, Executer("bash", Path.Combine(racine.FullName, "stubs", "Bank", "start-bank.sh"), port.ToString(), Banque))
        ' Every 64-character run of uppercase hex in bank.log is taken as a certificate hash and
        ' whitelisted, so HPB runs ask no question.
        For Each hash As Match In Regex.Matches(File.ReadAllText(Path.Combine(Banque, "bank.log")), "[0-9A-F]{64}")
            Inserer("SE_BPEuro.accdb", "INSERT INTO EBICSWHITELISTE (HASHCERTIFICATPEM) VALUES (?)", hash.Value)
        Next
    End Sub

    ''' <summary>
    ''' Each argument is quoted. After 60 seconds the tool is killed, and the second wait lets
    ''' ExitCode be read.
    ''' </summary>
    Public Shared Function Executer(ByVal programme As String, ByVal ParamArray arguments() As String) As Integer
        Using outil As Process = Process.Start(New ProcessStartInfo(programme, String.Join(" ", arguments.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False})
            If Not outil.WaitForExit(60000) Then outil.Kill()
            outil.WaitForExit(10000)
            Return outil.ExitCode
        End Using
    End Function

    ''' <summary>A query on a base of the run folder, through the program's Access provider.</summary>
    Public Function Requete(ByVal base As String, ByVal sql As String, ByVal ParamArray valeurs() As Object) As Object
        ' The connection type comes from the program's assembly and is used through the
        ' DbConnection base type.
        Dim fournisseur As System.Type = GetType(General).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Using connexion As DbConnection = CType(Activator.CreateInstance(fournisseur, "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Dossier, base)), DbConnection)
            connexion.Open()
            Using commande As DbCommand = connexion.CreateCommand()
                commande.CommandText = sql
                For Each valeur As Object In valeurs
                    ' The parameters are unnamed and bind to "?" markers in order.
                    Dim parametre As DbParameter = commande.CreateParameter()
                    parametre.Value = valeur
                    commande.Parameters.Add(parametre)
                Next
                ' ExecuteScalar serves every statement; Inserer calls this method for INSERT and
                ' UPDATE statements and ignores the result.
                Return commande.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Inserer(ByVal base As String, ByVal sql As String, ByVal ParamArray valeurs() As Object)
        Requete(base, sql, valeurs)
    End Sub

    Public Function Profil(ByVal n As Integer, ByVal colonne As String) As String
        ' Looks the profile up by ID_SERVEUR, because subscriber n has both server n and profile
        ' n. Convert.ToString turns a NULL column into "".
        Return Convert.ToString(Requete("Donnees/SE_ETEW.accdb", "SELECT " & colonne & " FROM SERV_EBICS_PROFIL WHERE ID_SERVEUR = ?", n))
    End Function

    Public Function Cle(ByVal n As Integer, ByVal usage As String) As String
        ' Cle(3, "sign") gives key/3sign.p12, and Cle(5, "sign2") gives key/5sign2.p12.
        Return Path.Combine(Dossier, "key", n & usage & ".p12")
    End Function

    ''' <summary>A new subscriber PARTn/USERn on its own 3.0 server "BANQUE30-n", with its key files.</summary>
    Public Function Abonne(ByVal n As Integer) As String
        ' The generator must return 0 after writing the signature, encryption and authentication
        ' files.
        Assert.Equal(0, New ClsZALDALIX().ZaldaLix_Generate_Certificate("_DEFAULT_", Cle(n, "sign"), Cle(n, "encr"), Cle(n, "auth"), MotDePasse))
        ' Server n shares the URL and HostId HOST30 with the others; VERSION_SERV "3.0" is set in
        ' SERV_EBICS.
        Inserer("Donnees/SE_ETEW.accdb", "INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (?, ?, ?, ?)", n, "BANQUE30-" & n, "30004", "EBICS")
        Inserer("Donnees/SE_ETEW.accdb", "INSERT INTO SERV_EBICS (ID_SERVEUR, URL, HOSTID, PAYS, VERSION_SERV) VALUES (?, ?, ?, ?, ?)", n, Url, "HOST30", "FR", "3.0")
        Inserer("Donnees/SE_ETEW.accdb", "INSERT INTO SERV_EBICS_PROFIL (ID_PROFIL, ID_SERVEUR, NOM_PROFIL_SE, USERID, PARTNERID, CERT_AUTH_CONFIG, CERT_ENCR_CONFIG, CERT_SIGN_CONFIG, MOT_DE_PASSE) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)",
                n, n, "_DEFAULT_", "USER" & n, "PART" & n, "PKCS12;" & Cle(n, "auth"), "PKCS12;" & Cle(n, "encr"), "PKCS12;" & Cle(n, "sign"), MotDePasse)
        ' The returned name is the server_name that Ebi puts in its switch.
        Return "BANQUE30-" & n
    End Function

    ''' <summary>A subscriber that has sent INI and HIA and holds the bank's keys (HPB).</summary>
    Public Function Pret(ByVal n As Integer) As Integer
        ' INITIALISATION ends on the receipt confirmation box, and the following HPB run must
        ' report OK.
        Ebi(Abonne(n), "INITIALISATION", "^Confirmation de reception des certificats$")
        Assert.Contains("Résultat de la télétransmission : OK", Ebi("BANQUE30-" & n, "HPB"))
        Return n
    End Function

    ''' <summary>The subscriber that the transfer tests share, made at the first call.</summary>
    Public Function Partage() As Integer
        ' Pret(3) runs on the first call only; later calls reuse subscriber 3.
        If mPret = 0 Then mPret = Pret(3)
        Return mPret
    End Function

    Public Function Ebi(ByVal serveur As String, ByVal ordre As String, Optional ByVal boite As String = Nothing) As String
        ' The /ebi switch is quoted as one argument, and /auto+ is added after it.
        Return Lancer("""/ebi+ordertype=" & ordre & ";URL=" & Url & ";HostId=HOST30;Profil_ebics=_DEFAULT_;server_name=" & serveur & """ /auto+", boite)
    End Function

    ''' <summary>An EBICS operation of that server on the file ("A": sent as FUL, "R": fetched as FDL).</summary>
    Public Function Operation(ByVal id As Integer, ByVal n As Integer, ByVal sens As String, ByVal nom As String, ByVal format As String) As String
        ' Sending operations ("A") point into REMISES, and any other value points into AFB.
        Dim fichier As String = Path.Combine(Dossier, If(sens = "A", "REMISES", "AFB"), nom)
        Inserer("Donnees/SE_ETEW.accdb", "INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                id, n, "OPE " & id, fichier, "EBICS", sens, "non", "0")
        Inserer("Donnees/SE_ETEW.accdb", "INSERT INTO OPE_EBICS (ID_OPERATION, ORDER_TYPE, FILE_FORMAT) VALUES (?, ?, ?)", id, If(sens = "A", "FUL", "FDL"), format)
        Return fichier
    End Function

    ''' <summary>The EBICS3_SERVICE row of a file format.</summary>
    Public Sub Service(ByVal format As String, ByVal ordre As String, ByVal nom As String, ByVal message As String)
        ' Scope is always "FR". The bank's folders seen in the tests join service, scope and
        ' message, for example SCT_FR_pain.001.
        Inserer("SE_BPEuro.accdb", "INSERT INTO EBICS3_SERVICE (Fileformat, ORDER_TYPE, SERVICE_NAME, Scope, MSG_NAME) VALUES (?, ?, ?, ?, ?)", format, ordre, nom, "FR", message)
    End Sub

    ''' <summary>Runs the program with these switches, answers the message box whose title matches that pattern and gives log\cr.txt.</summary>
    Public Function Lancer(ByVal switches As String, Optional ByVal boite As String = Nothing) As String
        ' The old report is deleted so the text returned belongs to this run. "" is returned when
        ' the program writes none.
        Dim compteRendu As String = Path.Combine(Dossier, "log", "cr.txt")
        File.Delete(compteRendu)
        Dim info As New ProcessStartInfo("mono", "WindowsApplication1.exe " & switches) With {.UseShellExecute = False, .WorkingDirectory = Dossier, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        ' The output handlers run on other threads, so lines go into a concurrent queue; they
        ' appear in assertion messages.
        Dim sortie As New Collections.Concurrent.ConcurrentQueue(Of String)()
        Using programme As New Process With {.StartInfo = info}
            Dim lecture As DataReceivedEventHandler = Sub(s, e) sortie.Enqueue(e.Data)
            AddHandler programme.OutputDataReceived, lecture
            AddHandler programme.ErrorDataReceived, lecture
            programme.Start()
            programme.BeginOutputReadLine()
            programme.BeginErrorReadLine()
            Try
                If boite IsNot Nothing Then
                    Dim fenetre As String = ""
                    Dim limite As DateTime = DateTime.Now.AddSeconds(120)
                    ' Searches every 500 ms, for up to 120 seconds, while no window is found and
                    ' the program still runs.
                    While fenetre = "" AndAlso DateTime.Now < limite AndAlso Not programme.HasExited
                        Thread.Sleep(500)
                        Dim recherche As New ProcessStartInfo("xdotool", "search --onlyvisible --name """ & boite & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                        Using outil As Process = Process.Start(recherche)
                            Dim sortieOutil As Threading.Tasks.Task(Of String) = outil.StandardOutput.ReadToEndAsync()
                            If Not outil.WaitForExit(10000) Then outil.Kill()
                            ' Takes the first window id xdotool prints, or "" when none matched.
                            fenetre = sortieOutil.Result.Split(ControlChars.Lf)(0).Trim()
                        End Using
                    End While
                    Assert.True(fenetre <> "", "no message box " & boite & vbLf & String.Join(vbLf, sortie))
                    ' Focuses the box and waits 300 ms before sending Return.
                    Executer("xdotool", "windowfocus", fenetre)
                    Thread.Sleep(300)
                    Executer("xdotool", "key", "Return")
                End If
                ' A program still running after 120 seconds fails the test, and the message
                ' includes its collected output.
                Assert.True(programme.WaitForExit(120000), "the program did not end" & vbLf & String.Join(vbLf, sortie))
            Finally
                ' Kills a program left running by a failed assertion, so it does not outlive the
                ' test.
                If Not programme.HasExited Then programme.Kill()
                programme.WaitForExit(10000)
            End Try
        End Using
        Return If(File.Exists(compteRendu), File.ReadAllText(compteRendu), "")
    End Function

    ''' <summary>The bank's record of the subscriber: its keys (A005, X002, E002) and state.</summary>
    Public Function Abonnement(ByVal n As Integer) As String
        Return File.ReadAllText(Path.Combine(Banque, "subscribers", "HOST30", "PART" & n, "USER" & n & ".txt"))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' The bank's process id is read from bank.pid. GetProcessById throws ArgumentException
            ' when no such process runs, and that case is ignored.
            Using bank As Process = Process.GetProcessById(CInt(File.ReadAllText(Path.Combine(Banque, "bank.pid")).Trim()))
                bank.Kill()
                bank.WaitForExit(10000)
            End Using
        Catch ex As ArgumentException
        End Try
        Try
            ' Any error while deleting the run folder is ignored.
            Directory.Delete(Dossier, True)
        Catch
        End Try
    End Sub
End Class

''' <summary>
''' Each test uses its own subscriber number or the shared one from Partage, and each adds distinct
''' operation ids and file formats, so no test order is set.
''' </summary>
Public Class Ebics30Tests
    Implements IClassFixture(Of BanqueEbics30)

    Private Const Ok As String = "Résultat de la télétransmission : OK"
    Private ReadOnly B As BanqueEbics30

    Public Sub New(ByVal banque As BanqueEbics30)
        B = banque
    End Sub

    <Fact>
    Public Sub Initialisation_EnvoieIniPuisHiaEtLeProfilLesMontreFaits()
        ' Abonne(1) makes the keys and rows, then INITIALISATION ends on the receipt confirmation
        ' box.
        B.Ebi(B.Abonne(1), "INITIALISATION", "^Confirmation de reception des certificats$")

        Assert.Equal("OK", B.Profil(1, "INI"))
        Assert.Equal("OK", B.Profil(1, "HIA"))
        Dim abonnement As String = B.Abonnement(1)
        ' The bank's record must hold each profile certificate on a line ending in LF: A005 for
        ' signature, X002 for authentication and E002 for encryption.
        Assert.Contains("A005=" & B.Profil(1, "CERT_SIGN_X509") & vbLf, abonnement)
        Assert.Contains("X002=" & B.Profil(1, "CERT_AUTH_X509") & vbLf, abonnement)
        Assert.Contains("E002=" & B.Profil(1, "CERT_ENCR_X509") & vbLf, abonnement)
    End Sub

    <Fact>
    Public Sub Hpb_GardeLesClesDeLaBanqueSansQuestionQuandEllesSontEnListeBlanche()
        B.Pret(2)

        ' The HPB column holds base64 of UTF-8 text, which must equal the HOST30.HPB file written
        ' in log.
        Dim hpb As String = Text.Encoding.UTF8.GetString(Convert.FromBase64String(Convert.ToString(B.Requete("Donnees/SE_ETEW.accdb", "SELECT HPB FROM SERV_EBICS WHERE ID_SERVEUR = ?", 2))))
        Assert.Equal(File.ReadAllText(Path.Combine(B.Dossier, "log", "HOST30.HPB")), hpb)
        Dim cles As String = File.ReadAllText(Path.Combine(B.Banque, "bank-keys.xml"))
        ' Every certificate attribute found in the bank's key file must appear in that text.
        For Each certificat As Match In Regex.Matches(cles, "certificate=""([^""]+)""")
            Assert.Contains(certificat.Groups(1).Value, hpb)
        Next
        Assert.Equal("OK", B.Profil(2, "STATUS"))
    End Sub

    <Fact>
    Public Sub Btu_EnvoieLeFichierOctetPourOctetSousLeServiceDeSonFormatAvecLeNumeroDOrdreDeLaBanque()
        Dim n As Integer = B.Partage()
        B.Service("pain.001.001.03", "BTU", "SCT", "pain.001")
        Dim fichier As String = B.Operation(31, n, "A", "virement.xml", "pain.001.001.03")
        ' Windows-1252 bytes with accented letters, compared byte for byte with what the bank
        ' stored.
        File.WriteAllBytes(fichier, Text.Encoding.GetEncoding(1252).GetBytes("<Document><Nm>Société Générale é</Nm></Document>" & vbCrLf))

        Dim compteRendu As String = B.Lancer("""/ope+" & fichier & """ /service")

        ' The bank names the received file with PART<n> and ends the name with _<order id>. The
        ' report must show that id followed by CRLF.
        Dim recu As String = Directory.GetFiles(Path.Combine(B.Banque, "inbox", "SCT_FR_pain.001"), "*PART" & n & "_*").Single()
        Assert.Equal(File.ReadAllBytes(fichier), File.ReadAllBytes(recu))
        Assert.Contains(Ok, compteRendu)
        Assert.Contains("(Order ID) : " & recu.Substring(recu.LastIndexOf("_"c) + 1) & vbCrLf, compteRendu)
    End Sub

    <Fact>
    Public Sub Btd_RecoitLeFichierAvecAccuseEnUnSegmentPuisEnPlusieurs()
        Dim n As Integer = B.Partage()
        B.Service("fr.cfonb120.stm", "BTD", "EOP", "fr.cfonb120.stm")
        Dim boite As String = Path.Combine(B.Banque, "outbox", "EOP_FR_fr.cfonb120.stm")
        Directory.CreateDirectory(boite)
        Dim hasard As New Random(30)
        ' Case 32 is 2 records of 'A' and must arrive in 1 segment. Case 33 is 40 records of
        ' characters 48 to 90 ('0' to 'Z') and must take 2 or more.
        For Each essai In {Tuple.Create(32, 2, "in 1 segment"), Tuple.Create(33, 40, "in ([2-9]|\d\d+) segment")}
            Dim releve As String = String.Concat(Enumerable.Range(0, essai.Item2).Select(Function(i) "04" & "30004" & New String(Enumerable.Range(0, 113).Select(Function(c) ChrW(If(essai.Item2 = 2, 65, 48 + hasard.Next(43)))).ToArray()) & vbCrLf))
            File.WriteAllText(Path.Combine(boite, "releve" & essai.Item1 & ".txt"), releve)
            Dim fichier As String = B.Operation(essai.Item1, n, "R", "releve" & essai.Item1 & ".txt", "fr.cfonb120.stm")

            Assert.Contains(Ok, B.Lancer("""/ope+" & fichier & """ /service"))

            Assert.Equal(releve, File.ReadAllText(fichier))
            ' The bank moves a collected file into done once the receipt arrives.
            Assert.True(File.Exists(Path.Combine(boite, "done", "releve" & essai.Item1 & ".txt")), "no receipt")
            ' Checks the last tab-separated journal line for this user's BTD download.
            Assert.Matches(essai.Item3, File.ReadAllLines(Path.Combine(B.Banque, "journal.txt")).Last(Function(l) l.Contains("USER" & n & vbTab & "BTD" & vbTab) AndAlso l.Contains("download")))
        Next
    End Sub

    <Fact>
    Public Sub Hac_RecoitLeProtocoleDesEnvoisDuPartenaire()
        Dim n As Integer = B.Pret(4)
        B.Service("pain.001.001.09", "BTU", "SCT", "pain.001")
        Dim remise As String = B.Operation(41, n, "A", "virement41.xml", "pain.001.001.09")
        File.WriteAllText(remise, "<Document/>")
        Assert.Contains(Ok, B.Lancer("""/ope+" & remise & """ /service"))
        ' HAC is given as the file format, and the protocol is written to hac.xml.
        Dim fichier As String = B.Operation(42, n, "R", "hac.xml", "HAC")

        Assert.Contains(Ok, B.Lancer("""/ope+" & fichier & """ /service"))

        Dim recu As String = Directory.GetFiles(Path.Combine(B.Banque, "inbox", "SCT_FR_pain.001"), "*PART4_USER4*").Single()
        Dim protocole As String = File.ReadAllText(fichier)
        ' The protocol must name the order id of the earlier upload and carry code DS0A.
        Assert.Contains("<OrgnlPmtInfId>" & recu.Substring(recu.LastIndexOf("_"c) + 1) & "</OrgnlPmtInfId>", protocole)
        Assert.Contains("<Cd>DS0A</Cd>", protocole)
    End Sub

    <Fact>
    Public Sub Hcs_RemplaceLesTroisClesPuisUnEnvoiSigneDeLaNouvelleCleEstAccepte()
        Dim n As Integer = B.Pret(5)
        Dim ancienne As String = B.Profil(n, "CERT_SIGN_X509")
        Assert.Equal(0, New ClsZALDALIX().ZaldaLix_Generate_Certificate("_DEFAULT_", B.Cle(n, "sign2"), B.Cle(n, "encr2"), B.Cle(n, "auth2"), BanqueEbics30.MotDePasse))
        ' The *_NEW columns hold the second key set that HCS switches to.
        B.Inserer("Donnees/SE_ETEW.accdb", "UPDATE SERV_EBICS_PROFIL SET CERT_AUTH_CONFIG_NEW = ?, CERT_ENCR_CONFIG_NEW = ?, CERT_SIGN_CONFIG_NEW = ? WHERE ID_SERVEUR = ?",
                  "PKCS12;" & B.Cle(n, "auth2"), "PKCS12;" & B.Cle(n, "encr2"), "PKCS12;" & B.Cle(n, "sign2"), n)

        B.Ebi("BANQUE30-" & n, "HCS", "^Confirmation de renouvellement des certificats$")

        ' After HCS, the current config points at sign2, and the signature certificate has
        ' changed.
        Assert.Equal("PKCS12;" & B.Cle(n, "sign2"), B.Profil(n, "CERT_SIGN_CONFIG"))
        Assert.NotEqual(ancienne, B.Profil(n, "CERT_SIGN_X509"))
        Dim abonnement As String = B.Abonnement(n)
        Assert.Contains("A005=" & B.Profil(n, "CERT_SIGN_X509") & vbLf, abonnement)
        Assert.Contains("X002=" & B.Profil(n, "CERT_AUTH_X509") & vbLf, abonnement)
        ' The password is set again before signing an upload with the new key.
        B.Inserer("Donnees/SE_ETEW.accdb", "UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = ? WHERE ID_SERVEUR = ?", BanqueEbics30.MotDePasse, n)
        B.Service("pain.001.001.05", "BTU", "SCT", "pain.001.05")
        Dim remise As String = B.Operation(51, n, "A", "virement51.xml", "pain.001.001.05")
        File.WriteAllText(remise, "<Document/>")
        Assert.Contains(Ok, B.Lancer("""/ope+" & remise & """ /service"))
        Assert.Single(Directory.GetFiles(Path.Combine(B.Banque, "inbox", "SCT_FR_pain.001.05"), "*PART5_USER5*"))
    End Sub

    ''' <summary>A copy of the HCS order that can't be written next to the program (a folder stands in its place) doesn't stop the renewal.</summary>
    <Fact>
    Public Sub Hcs_AboutitQuandLaCopieDeLOrdreNePeutEtreEcrite()
        Dim n As Integer = B.Pret(8)
        Assert.Equal(0, New ClsZALDALIX().ZaldaLix_Generate_Certificate("_DEFAULT_", B.Cle(n, "sign2"), B.Cle(n, "encr2"), B.Cle(n, "auth2"), BanqueEbics30.MotDePasse))
        B.Inserer("Donnees/SE_ETEW.accdb", "UPDATE SERV_EBICS_PROFIL SET CERT_AUTH_CONFIG_NEW = ?, CERT_ENCR_CONFIG_NEW = ?, CERT_SIGN_CONFIG_NEW = ? WHERE ID_SERVEUR = ?",
                  "PKCS12;" & B.Cle(n, "auth2"), "PKCS12;" & B.Cle(n, "encr2"), "PKCS12;" & B.Cle(n, "sign2"), n)
        ' A folder named like the order copy occupies its path, so writing the copy fails.
        Directory.CreateDirectory(Path.Combine(B.Dossier, "ebics_HCS_request_PART" & n & "USER" & n & ".xml"))

        B.Ebi("BANQUE30-" & n, "HCS", "^Confirmation de renouvellement des certificats$")

        Assert.Equal("PKCS12;" & B.Cle(n, "sign2"), B.Profil(n, "CERT_SIGN_CONFIG"))
        Assert.Contains("A005=" & B.Profil(n, "CERT_SIGN_X509") & vbLf, B.Abonnement(n))
    End Sub

    <Fact>
    Public Sub Hca_RemplaceLesClesDAuthentificationEtDeChiffrementPuisHpdSAuthentifieAvec()
        Dim n As Integer = B.Pret(7)
        Assert.Equal(0, New ClsZALDALIX().ZaldaLix_Generate_Certificate("_DEFAULT_", B.Cle(n, "sign2"), B.Cle(n, "encr2"), B.Cle(n, "auth2"), BanqueEbics30.MotDePasse))
        ' CERT_SIGN_CONFIG_NEW is copied from CERT_SIGN_CONFIG, so only authentication and
        ' encryption change.
        B.Inserer("Donnees/SE_ETEW.accdb", "UPDATE SERV_EBICS_PROFIL SET CERT_AUTH_CONFIG_NEW = ?, CERT_ENCR_CONFIG_NEW = ?, CERT_SIGN_CONFIG_NEW = CERT_SIGN_CONFIG WHERE ID_SERVEUR = ?",
                  "PKCS12;" & B.Cle(n, "auth2"), "PKCS12;" & B.Cle(n, "encr2"), n)

        B.Ebi("BANQUE30-" & n, "HCA", "^Confirmation de renouvellement des certificats$")

        Assert.Equal("PKCS12;" & B.Cle(n, "auth2"), B.Profil(n, "CERT_AUTH_CONFIG"))
        Assert.Equal("PKCS12;" & B.Cle(n, "encr2"), B.Profil(n, "CERT_ENCR_CONFIG"))
        Dim abonnement As String = B.Abonnement(n)
        Assert.Contains("X002=" & B.Profil(n, "CERT_AUTH_X509") & vbLf, abonnement)
        Assert.Contains("E002=" & B.Profil(n, "CERT_ENCR_X509") & vbLf, abonnement)
        B.Inserer("Donnees/SE_ETEW.accdb", "UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = ? WHERE ID_SERVEUR = ?", BanqueEbics30.MotDePasse, n)
        ' HPD must succeed while authenticating with the new key.
        Assert.Contains(Ok, B.Ebi("BANQUE30-" & n, "HPD"))
    End Sub

    <Fact>
    Public Sub HpdHtdHkdPtk_PassentParH003EtEcriventLeursFichiers()
        Dim n As Integer = B.Partage()
        Dim cle As String = Path.Combine(B.Dossier, "key", "HOST30")
        ' Deleting the file first shows that this run wrote it.
        File.Delete(cle & ".HPD")

        B.Ebi("BANQUE30-" & n, "HPD")
        ' The patterns are end-anchored. HPD needs no box, while HTD, HKD and PTK each show one.
        B.Ebi("BANQUE30-" & n, "HTD", "tat des utilisateurs$")
        B.Ebi("BANQUE30-" & n, "HKD", "tat des utilisateurs$")
        B.Ebi("BANQUE30-" & n, "PTK", "log de transmission$")

        Assert.Contains("<HostID>HOST30</HostID>", File.ReadAllText(cle & ".HPD"))
        Assert.Contains("<HTDResponseOrderData", File.ReadAllText(cle & "-PART" & n & ".htd"))
        Assert.Contains("<HKDResponseOrderData", File.ReadAllText(cle & "-PART" & n & ".hkd"))
        Assert.Contains("HKD", File.ReadAllText(cle & "-PART" & n & ".ptk"))
    End Sub

    <Fact>
    Public Sub Spr_SuspendLAbonneALaBanqueEtDansLeProfil()
        Dim n As Integer = B.Pret(6)

        B.Ebi("BANQUE30-" & n, "SPR", "^Confirmation de r.+vocation des certificats$")

        Assert.Contains("STATE=SUSPENDED", B.Abonnement(n))
        Assert.Equal("REVOKED", B.Profil(n, "STATUS"))
        Assert.Equal("REVOKED", B.Profil(n, "INI"))
        ' Profil returns "" for a NULL column, so the signature certificate must have been
        ' cleared.
        Assert.Equal("", B.Profil(n, "CERT_SIGN_X509"))
    End Sub

    <Fact>
    Public Sub UnFormatSansServiceEtUnCodeDErreurDeLaBanqueFinissentCommeLeCodeLeDit()
        Dim n As Integer = B.Partage()
        Dim remise As String = B.Operation(71, n, "A", "prelevement.xml", "pain.008.001.02")
        File.WriteAllText(remise, "<Document/>")
        ' A file format with no EBICS3_SERVICE row must end with this text, including the double
        ' space, and the bank journal must never mention pain.008.
        Assert.Contains("Résultat de la télétransmission : Aucun Service EBICS 3.0 trouvé pour le fileformat  pain.008.001.02 ", B.Lancer("""/ope+" & remise & """ /service"))
        Assert.False(File.ReadAllText(Path.Combine(B.Banque, "journal.txt")).Contains("pain.008"))

        B.Service("camt.054.001.02", "BTD", "REP", "camt.054")
        Dim avis As String = B.Operation(72, n, "R", "avis.xml", "camt.054.001.02")
        Assert.Contains("Résultat de la télétransmission : Pas de données disponibles (EBICS_NO_DOWNLOAD_DATA_AVAILABLE)", B.Lancer("""/ope+" & avis & """ /service"))
        ' When no data is available, no statement file is created.
        Assert.False(File.Exists(avis))
    End Sub

    ''' <summary>HEV of a bank whose bank.ini gives only the segment size: the bank lists 2.4 and 3.0, the server is stored OK.</summary>
    <Fact>
    Public Sub Hev_DUneBanqueQuiNeRegleQueLaTailleDesSegmentsListe24Et30()
        Dim n As Integer = B.Partage()

        B.Ebi("BANQUE30-" & n, "HEV", "^Test de connexion EBICS$")

        ' HEV of the shared subscriber's server must be stored as "OK".
        Assert.Equal("OK", B.Requete("Donnees/SE_ETEW.accdb", "SELECT HEV FROM SERV_EBICS WHERE ID_SERVEUR = ?", n))
    End Sub

    ''' <summary>
    ''' A received camt XML file already on several lines keeps its bytes (an enveloped signature
    ''' stays valid); one received on a single line is rewritten one element a line.
    ''' </summary>
    <Fact>
    Public Sub Btd_XmlSurPlusieursLignesGardeSesOctetsEtSurUneLigneEstDecoupe()
        Dim n As Integer = B.Partage()
        B.Service("camt.053.001.02", "BTD", "EOP", "camt.053")
        Dim boite As String = Path.Combine(B.Banque, "outbox", "EOP_FR_camt.053")
        Directory.CreateDirectory(boite)
        Dim elements As String() = {"<?xml version=""1.0"" encoding=""UTF-8""?>", "<Document xmlns=""urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"">", "<BkToCstmrStmt>", "<Nm>Société</Nm>", "</BkToCstmrStmt>", "</Document>"}
        ' Lines end in CRLF and inner elements are indented with tabs.
        Dim plusieurs As String = elements(0) & vbCrLf & elements(1) & vbCrLf & vbTab & elements(2) & vbCrLf & vbTab & vbTab & elements(3) & vbCrLf & vbTab & elements(4) & vbCrLf & elements(5) & vbCrLf
        For Each essai In {Tuple.Create(81, plusieurs), Tuple.Create(82, String.Concat(elements))}
            File.WriteAllText(Path.Combine(boite, "camt" & essai.Item1 & ".xml"), essai.Item2)
            Dim fichier As String = B.Operation(essai.Item1, n, "R", "camt" & essai.Item1 & ".xml", "camt.053.001.02")

            Assert.Contains(Ok, B.Lancer("""/ope+" & fichier & """ /service"))

            ' Case 81 must be kept byte for byte; WriteAllText and UTF8.GetBytes both produce no
            ' byte-order mark.
            If essai.Item1 = 81 Then Assert.Equal(Text.Encoding.UTF8.GetBytes(plusieurs), File.ReadAllBytes(fichier))
            ' In both cases the lines after the declaration, trimmed, must equal the elements
            ' after the first one. The single-line file is therefore split one element a line.
            Assert.Equal(elements.Skip(1), File.ReadAllLines(fichier).Skip(1).Select(Function(l) l.Trim()))
        Next
    End Sub

End Class
