Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

''' <summary>
''' One run folder laid out from the test's bin folder, the bank stand-in (stubs/Bank, built
''' beforehand) on a free loopback port with the server and profile rows pointing at it, and a
''' display of its own where the program's windows are answered with xdotool. The subscriber is
''' initialised through the program (INITIALISATION, then HPB with the question answered Oui).
''' </summary>
Public Class BanqueEbics24
    Implements IDisposable

    ''' <summary>
    ''' Each fixture gets its own temporary folder named by a new GUID, so repeated or parallel runs
    ''' lay out separate run folders. Every path below hangs off it and stays fixed for the
    ''' fixture's life.
    ''' </summary>
    Public ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "ebics24-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly DossierBanque As String = Path.Combine(Dossier, "banque")
    ''' <summary>
    ''' Remise is the file that operation 2 sends and Releve is the file that operation 3 writes.
    ''' Both are stored as NOM_FICHIER in the OPERATION rows below, and the tests pass them to the
    ''' program as /ope+ switches.
    ''' </summary>
    Public ReadOnly Remise As String = Path.Combine(Dossier, "REMISES", "VIR.txt")
    Public ReadOnly Releve As String = Path.Combine(Dossier, "AFB", "RELEVE.txt")
    ''' <summary>
    ''' QuestionHpb is set when the HPB confirmation window is answered during setup.
    ''' MotsDePasseRedemandes is set by RemplirGeneration. Tests E03 and E02 read them afterwards.
    ''' </summary>
    Public Url, Affichage As String, QuestionHpb, MotsDePasseRedemandes As Boolean
    ''' <summary>
    ''' Banque is started by DemarrerBanque, and E08 stops and restarts it. Ecran is the Xvfb
    ''' process, and its display number fills Affichage.
    ''' </summary>
    Private Port As Integer, ExeBanque As String, Banque, Ecran As Process

    Public Sub New()
        ' Climbs parent folders from the bin folder until one holds runfolder/layout.sh. That
        ' folder is the root for both the layout script and the bank's build output.
        Dim racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"))
            racine = racine.Parent
        End While
        ' Takes the first Bank.exe found under any build folder of stubs/Bank/bin. First throws
        ' when none has been built.
        ExeBanque = Directory.GetFiles(Path.Combine(racine.FullName, "stubs", "Bank", "bin"), "Bank.exe", SearchOption.AllDirectories).First()
        ' layout.sh gets the run folder and this bin folder as quoted arguments. Setup fails
        ' unless the script exits with code 0 within 60 seconds.
        Using layout As Process = Process.Start(New ProcessStartInfo("sh", """" & Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh") & """ """ & Dossier & """ """ & AppDomain.CurrentDomain.BaseDirectory & """") With {.UseShellExecute = False})
            Assert.True(layout.WaitForExit(60000) AndAlso layout.ExitCode = 0)
        End Using
        Dim ini As String = Path.Combine(Dossier, "bp_etew.ini")
        ' Adds VALIDATION_AUTOMATIQUE_MDP=TRUE as the first line after every [GENERAL] header of
        ' the ini copied into the run folder.
        File.WriteAllText(ini, File.ReadAllText(ini).Replace("[GENERAL]", "[GENERAL]" & vbLf & "VALIDATION_AUTOMATIQUE_MDP=TRUE"))
        ' With -displayfd 1, Xvfb picks a free display number and writes it on its standard
        ' output. That output is redirected so the number can be read just below.
        Ecran = Process.Start(New ProcessStartInfo("Xvfb", "-displayfd 1 -screen 0 1280x1024x24 -nolisten tcp") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Reading asynchronously lets the wait give up after 30 seconds instead of blocking.
            ' If Xvfb prints 99, Affichage becomes ":99" and is handed to xdotool and the program
            ' as DISPLAY.
            Dim numero As Threading.Tasks.Task(Of String) = Ecran.StandardOutput.ReadLineAsync()
            Assert.True(numero.Wait(30000), "Xvfb did not start")
            Affichage = ":" & numero.Result
            ' A free port below the range the system hands out to outgoing connections.
            Dim hasard As New Random()
            ' Draws ports from 20000 to 29999 (Next excludes its upper bound) until one binds on
            ' loopback. A SocketException means the port is taken, so another is drawn. The
            ' listener is stopped at once so the bank can take the port.
            Do
                Port = hasard.Next(20000, 30000)
                Dim essai As New TcpListener(IPAddress.Loopback, Port)
                Try
                    essai.Start()
                    essai.Stop()
                    Exit Do
                Catch ex As SocketException
                End Try
            Loop
            ' The same URL goes into SERV_EBICS and into every /ebi switch built by EBI.
            Url = "http://127.0.0.1:" & Port & "/ebics"
            DemarrerBanque()

            ' cle("auth") gives "PKCS12;" followed by the run folder's key/auth.p12. The *_NEW
            ' columns point at auth2, encr2 and sign2, which E10's renewal switches to.
            Dim cle = Function(nom As String) "PKCS12;" & Path.Combine(Dossier, "key", nom & ".p12")
            ' Executer routes every statement not naming EBICSWHITELISTE to Donnees/SE_ETEW.accdb,
            ' so these rows set up server 1 and its single profile there.
            Executer("INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (?, ?, ?, ?)", 1, "BANQUE LOCALE", "30001", "EBICS")
            Executer("INSERT INTO SERV_EBICS (ID_SERVEUR, URL, HOSTID, PAYS, VERSION_SERV, PROFIL_T_ALLER, PROFIL_T_RETOUR) VALUES (?, ?, ?, ?, ?, ?, ?)", 1, Url, "HOSTLOC", "FR", "2.4", False, False)
            Executer("INSERT INTO SERV_EBICS_PROFIL (ID_PROFIL, ID_SERVEUR, NOM_PROFIL_SE, USERID, PARTNERID, CERT_AUTH_CONFIG, CERT_ENCR_CONFIG, CERT_SIGN_CONFIG, CERT_AUTH_CONFIG_NEW, CERT_ENCR_CONFIG_NEW, CERT_SIGN_CONFIG_NEW) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                     1, 1, "_DEFAULT_", "USER1", "PARTNER1", cle("auth"), cle("encr"), cle("sign"), cle("auth2"), cle("encr2"), cle("sign2"))
            ' Operation 2 sends (SENS_TRANSFERT "A") and operation 3 receives ("R"). The
            ' FILE_FORMAT values set in OPE_EBICS are also the folder names read by Recues (inbox)
            ' and written by the FDL tests (outbox).
            Executer("INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", 2, 1, "ENVOI VIREMENTS", Remise, "EBICS", "A", "non", "0")
            Executer("INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", 3, 1, "RECEPTION RELEVES", Releve, "EBICS", "R", "non", "0")
            Executer("INSERT INTO OPE_EBICS (ID_OPERATION, ORDER_TYPE, [_PARAMETERS], FILE_FORMAT) VALUES (?, ?, ?, ?)", 2, "FUL", "", "pain.xxx.cfonb160.dco")
            Executer("INSERT INTO OPE_EBICS (ID_OPERATION, ORDER_TYPE, [_PARAMETERS], FILE_FORMAT) VALUES (?, ?, ?, ?)", 3, "FDL", "", "camt.xxx.cfonb120.stm")
            ' The remittance is three 160-character records, each followed by CRLF and encoded in
            ' Latin-1 so an accented letter takes one byte. For example, the first record has
            ' "0302" at column 1 and "30001" at column 150.
            File.WriteAllBytes(Remise, Latin1.GetBytes(Enregistrement(160, 1, "0302", 13, "123456", 26, "15126", 31, "SOCIETE DUPONT ET FRERES", 55, "REF0001", 81, "E", 87, "00794", 92, "12345678901", 150, "30001") & vbCrLf &
                                                       Enregistrement(160, 1, "0602", 31, "HÉLÈNE GARÇON", 103, "0000000000012345") & vbCrLf & Enregistrement(160, 1, "0802", 103, "0000000000012345") & vbCrLf))

            ' The subscriber's certificates are made, sent with INI and HIA, and the bank's keys
            ' fetched: the jobs of the first two tests, which every later job needs.
            Assert.True(Lancer({EBI("INITIALISATION")}, "ration des certificats", CType(AddressOf RemplirGeneration, Action(Of String)), "des certiticats", "", "Confirmation de r", ""))
            ' Sets MOT_DE_PASSE on the one profile row to secret1, the password typed in the
            ' generation form, before the HPB run.
            Executer("UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = ?", "secret1")
            ' The certificate-check window is answered Oui, and QuestionHpb records that it
            ' appeared. E03 relies on this to show that the first HPB asked the question.
            Assert.True(Lancer({EBI("HPB")}, "Controle des certificats", CType(Sub(w)
                                                                              QuestionHpb = True
                                                                              Cliquer("Oui")
                                                                          End Sub, Action(Of String))))
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Code page 28591 is ISO-8859-1: each character below U+0100 becomes exactly one byte. The
    ''' record lengths used by the tests are therefore byte lengths too.
    ''' </summary>
    Public Shared ReadOnly Latin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)

    ''' <summary>A fixed-width record of blanks with each text put at its 1-based column.</summary>
    Public Shared Function Enregistrement(ByVal longueur As Integer, ByVal ParamArray champs() As Object) As String
        ' The line starts as longueur blanks. champs alternates a 1-based column and the text to
        ' place there.
        Dim ligne As New Text.StringBuilder(New String(" "c, longueur))
        For i As Integer = 0 To champs.Length - 1 Step 2
            ' Remove then Insert keeps the length unchanged. With longueur 10 and champs (3,
            ' "AB"), the result is two blanks, "AB", then six blanks. An empty text changes
            ' nothing, a text running past the end makes Remove throw, and later pairs overwrite
            ' earlier ones where they overlap.
            ligne.Remove(champs(i) - 1, champs(i + 1).Length).Insert(champs(i) - 1, champs(i + 1))
        Next
        Return ligne.ToString()
    End Function

    Public Function EBI(ByVal ordre As String) As String
        ' The server fields match the rows inserted by the constructor. Lancer quotes the whole
        ' switch as one argument, so the blanks in "BANQUE LOCALE" stay inside it.
        Return "/ebi+ordertype=" & ordre & ";URL=" & Url & ";HostId=HOSTLOC;Profil_ebics=_DEFAULT_;server_name=BANQUE LOCALE"
    End Function

    Public Sub DemarrerBanque()
        Directory.CreateDirectory(DossierBanque)
        ' exec replaces the shell with mono, so Banque is the bank process itself and Kill reaches
        ' it. Output is appended to bank.log, so the log keeps earlier entries across E08's
        ' restart, and JournalBanque sees them all.
        Banque = Process.Start(New ProcessStartInfo("sh", "-c ""exec mono '" & ExeBanque & "' " & Port & " '" & DossierBanque & "' >> '" & DossierBanque & "/bank.log' 2>&1""") With {.UseShellExecute = False})
        ' Tries up to 100 connections, sleeping 200 ms after each refused one. A connection counts
        ' only while the started process is still running, so a port answered by something else
        ' does not pass.
        For i As Integer = 1 To 100
            Try
                Using essai As New TcpClient("127.0.0.1", Port)
                    If Not Banque.HasExited Then Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
        Throw New Exception("the bank stand-in did not start")
    End Sub

    Public Sub ArreterBanque()
        ' Returns early when the process has already exited, so both E08 and Dispose can call it.
        If Banque.HasExited Then Return
        Banque.Kill()
        Banque.WaitForExit(10000)
    End Sub

    Public Function JournalBanque() As String
        Return File.ReadAllText(Path.Combine(DossierBanque, "bank.log"))
    End Function

    Public Function Recues() As String()
        Dim dossierRecus As String = Path.Combine(DossierBanque, "inbox", "pain.xxx.cfonb160.dco")
        Return If(Directory.Exists(dossierRecus), Directory.GetFiles(dossierRecus), New String() {})
    End Function

    Public Function CompteRendu() As String
        ' Tests read this report after a run to check its result line. ReadAllText throws if the
        ' program wrote no report.
        Return File.ReadAllText(Path.Combine(Dossier, "log", "cr.txt"))
    End Function

    ''' <summary>
    ''' A statement on a base of the run folder, through the program's stand-in of the Access
    ''' provider (reached late-bound: its OleDb names are also in System.Data).
    ''' </summary>
    Public Function Executer(ByVal sql As String, ByVal ParamArray valeurs() As Object) As Object
        ' The database is chosen by table name: statements on EBICSWHITELISTE go to
        ' SE_BPEuro.accdb, and all others go to Donnees/SE_ETEW.accdb.
        Dim base As String = Path.Combine(Dossier, If(sql.Contains("EBICSWHITELISTE"), "SE_BPEuro.accdb", "Donnees/SE_ETEW.accdb"))
        ' The connection type is looked up by name in the program's assembly and held as Object.
        ' Open, CreateCommand and the calls below are therefore resolved at run time.
        Dim connexion As Object = Activator.CreateInstance(GetType(General).Assembly.GetType("System.Data.OleDb.OleDbConnection"), "Data Source=" & base)
        connexion.Open()
        Try
            Dim commande As Object = connexion.CreateCommand()
            commande.CommandText = sql
            ' Each value is bound to the next "?" marker in order; the parameter name given to
            ' AddWithValue is the same for every marker.
            For Each valeur As Object In valeurs
                commande.Parameters.AddWithValue("?", valeur)
            Next
            ' A statement starting with SELECT returns its first column of the first row; any
            ' other returns the count of affected rows. The connection is closed either way.
            Return If(sql.StartsWith("SELECT"), commande.ExecuteScalar(), commande.ExecuteNonQuery())
        Finally
            connexion.Close()
        End Try
    End Function

    Public Function Xdo(ByVal arguments As String) As String
        Dim info As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("DISPLAY") = Affichage
        Using p As Process = Process.Start(info)
            ' Output is read asynchronously before waiting, so a full pipe cannot stall xdotool.
            ' After 10 seconds the tool is killed, and the text read so far is returned.
            Dim sortie As Threading.Tasks.Task(Of String) = p.StandardOutput.ReadToEndAsync()
            If Not p.WaitForExit(10000) Then p.Kill()
            Return sortie.Result
        End Using
    End Function

    Public Sub Cliquer(ByVal bouton As String)
        ' Finds visible windows whose title is exactly bouton (the pattern is anchored), takes the
        ' first id listed, and clicks 5,5 inside that window.
        Xdo("mousemove --window " & Xdo("search --onlyvisible --name ""^" & bouton & "$""").Split(CChar(vbLf))(0) & " 5 5 click 1")
    End Sub

    ''' <summary>
    ''' FormGenerationCertificat: two different passwords and OK, the warning answered, then the
    ''' password twice and OK. MotsDePasseRedemandes: the warning showed and the screen was still
    ''' there for the second try.
    ''' </summary>
    Public Sub RemplirGeneration(ByVal fenetre As String)
        ' Clicks the two password fields and the OK button at fixed offsets within the form
        ' window. premier is typed in the first field and secret1 in the second.
        Dim remplir = Sub(premier As String)
                          Xdo("mousemove --window " & fenetre & " 302 66 click 1")
                          Xdo("type " & premier)
                          Xdo("mousemove --window " & fenetre & " 302 105 click 1")
                          Xdo("type secret1")
                          Xdo("mousemove --window " & fenetre & " 164 184 click 1")
                      End Sub
        ' The first pass pairs secret2 with secret1 so the passwords differ and the form raises
        ' its warning.
        remplir("secret2")
        ' The warning is answered, then waited out.
        Dim avertissement As String = ""
        ' Polls up to 50 times, 200 ms apart. The first time the warning is visible it is focused
        ' and answered with Return, and the loop ends as soon as the warning has gone.
        For i As Integer = 1 To 50
            Dim trouve As String = Xdo("search --onlyvisible --name ""certificats de transport""").Trim()
            If trouve = "" AndAlso avertissement <> "" Then Exit For
            If trouve <> "" AndAlso avertissement = "" Then
                avertissement = trouve
                Xdo("windowfocus --sync " & trouve)
                Xdo("key Return")
            End If
            Threading.Thread.Sleep(200)
        Next
        ' True only if the warning appeared and the same generation window id is still among
        ' visible windows whose title ends in "ration des certificats".
        MotsDePasseRedemandes = avertissement <> "" AndAlso Xdo("search --onlyvisible --name ""ration des certificats$""").Split(CChar(vbLf)).Contains(fenetre)
        ' The second pass types secret1 in both fields, which lets generation go on.
        remplir("secret1")
    End Sub

    ''' <summary>
    ''' Starts the program from the run folder and answers its windows until it ends: each answer
    ''' is a window title (xdotool pattern) then an action, an Action(Of String) given the window,
    ''' or a text typed there followed by Return ("" presses Return), once a window. A run still going after two
    ''' minutes is stopped and gives False.
    ''' </summary>
    Public Function Lancer(ByVal arguments() As String, ByVal ParamArray reponses() As Object) As Boolean
        ' Each argument is wrapped in double quotes. The program runs from the run folder, where
        ' layout.sh put WindowsApplication1.exe.
        Dim info As New ProcessStartInfo("mono", "WindowsApplication1.exe " & String.Join(" ", arguments.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .WorkingDirectory = Dossier}
        info.EnvironmentVariables("DISPLAY") = Affichage
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Maps a pattern's index to the window id last answered for it, so each window is answered
        ' once while it stays open.
        Dim repondues As New Dictionary(Of Integer, String)
        Using programme As Process = Process.Start(info)
            ' The two-minute limit is checked at every 500 ms poll while the program runs.
            Dim limite As Date = Now.AddMinutes(2)
            While Not programme.WaitForExit(500)
                If Now > limite Then
                    programme.Kill()
                    programme.WaitForExit(10000)
                    Return False
                End If
                ' Patterns sit at even indices and their answers at the following odd index. Every
                ' pattern is searched on every poll.
                For i As Integer = 0 To reponses.Length - 1 Step 2
                    Dim fenetre As String = Xdo("search --onlyvisible --name """ & reponses(i) & """").Split(CChar(vbLf))(0).Trim()
                    ' When a pattern's window has gone, its entry is dropped. A later window with
                    ' the same title, even one reusing the id, is then answered again.
                    If fenetre = "" Then repondues.Remove(i)
                    ' AndAlso binds tighter than OrElse, so a pattern is skipped when no window
                    ' matches or when that same window was already answered.
                    If fenetre = "" OrElse repondues.ContainsKey(i) AndAlso repondues(i) = fenetre Then Continue For
                    repondues(i) = fenetre
                    ' A delegate answer receives the window id. A text answer is typed into the
                    ' focused window, followed by Return, and "" sends only Return.
                    If TypeOf reponses(i + 1) Is Action(Of String) Then
                        CType(reponses(i + 1), Action(Of String))(fenetre)
                    Else
                        Xdo("windowfocus --sync " & fenetre)
                        If reponses(i + 1) <> "" Then Xdo("type " & reponses(i + 1))
                        Xdo("key Return")
                    End If
                Next
            End While
        End Using
        ' True only means the program ended within the limit; its exit code is not looked at.
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Banque is still Nothing when setup failed before DemarrerBanque.
        If Banque IsNot Nothing Then ArreterBanque()
        Ecran.Kill()
        Ecran.WaitForExit(10000)
    End Sub
End Class

''' <summary>The tests of a class run in the order of their names (the later jobs change the subscriber).</summary>
Public Class OrdreDesNoms
    Implements Xunit.Sdk.ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As Xunit.Abstractions.ITestCase)(ByVal testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements Xunit.Sdk.ITestCaseOrderer.OrderTestCases
        ' Sorting by method name makes E01 to E11 run in sequence. Tests sharing a prefix order by
        ' the rest of the name, so E09_Fdl runs before E09_Ful.
        Return testCases.OrderBy(Function(t) t.TestMethod.Method.Name)
    End Function
End Class

''' <summary>
''' The EBICS 2.4 (H003) jobs run from the program's start against the bank stand-in.
''' </summary>
<TestCaseOrderer("WindowsApplication1.Tests.OrdreDesNoms", "WindowsApplication1.Tests")>
Public Class Ebics24Tests
    Implements IClassFixture(Of BanqueEbics24)

    ''' <summary>
    ''' One fixture instance is shared by all tests of the class, so the database rows, run folder
    ''' and bank state carry over from test to test.
    ''' </summary>
    Private ReadOnly B As BanqueEbics24

    Public Sub New(ByVal banque As BanqueEbics24)
        B = banque
    End Sub

    <Fact>
    Public Sub E01_Hev_StockeLaReponseDansServEbics()
        ' The connection-test window is answered with Return, then the HEV column of server 1 must
        ' hold "OK".
        Assert.True(B.Lancer({B.EBI("HEV")}, "connexion EBICS", ""))
        Assert.Equal("OK", B.Executer("SELECT HEV FROM SERV_EBICS WHERE ID_SERVEUR = ?", 1))
    End Sub

    <Fact>
    Public Sub E02_Initialisation_FaitLesCertificatsEtEnvoieIniPuisHia()
        ' INI and HIA are joined with '|' in the SQL so one query checks both.
        Assert.Equal("OK|OK", B.Executer("SELECT INI || '|' || HIA FROM SERV_EBICS_PROFIL WHERE ID_PROFIL = ?", 1))
        Assert.NotEmpty(CStr(B.Executer("SELECT CERT_SIGN_X509 FROM SERV_EBICS_PROFIL WHERE ID_PROFIL = ?", 1)))
        Assert.True(File.Exists(Path.Combine(B.Dossier, "key", "encr.p12")))
        ' The dot in the pattern does not match a line feed, so the HIA entry must be on the line
        ' right after the INI entry.
        Assert.Matches("INI PARTNER1/USER1 .*\n.*HIA PARTNER1/USER1 .*subscriber ready", B.JournalBanque())
    End Sub

    <Fact>
    Public Sub E02_Initialisation_MotsDePasseDifferents_AvertissementPuisEcranRedemande()
        ' The flag was set by RemplirGeneration during fixture setup.
        Assert.True(B.MotsDePasseRedemandes)
    End Sub

    <Fact>
    Public Sub E03_Hpb_QuestionAcceptee_PuisListeBlanche_SansQuestion()
        ' Takes the two hashes the bank logged. Executer's table routing sends the whitelist rows
        ' to SE_BPEuro.accdb.
        Dim hashes As Match = Regex.Match(B.JournalBanque(), "X002 certificate hash (\w+), E002 certificate hash (\w+)")
        B.Executer("INSERT INTO EBICSWHITELISTE (HASHCERTIFICATPEM) VALUES (?)", hashes.Groups(1).Value)
        B.Executer("INSERT INTO EBICSWHITELISTE (HASHCERTIFICATPEM) VALUES (?)", hashes.Groups(2).Value)
        ' Clearing HPB makes the run fetch the bank's keys again.
        B.Executer("UPDATE SERV_EBICS SET HPB = NULL")
        Dim question As Boolean = False
        ' The handler only records whether the question shows. QuestionHpb proves the setup run
        ' asked, while false here proves the whitelist suppressed the question.
        Assert.True(B.Lancer({B.EBI("HPB"), "/auto+"}, "Controle des certificats", CType(Sub(w) question = True, Action(Of String))))
        Assert.True(B.QuestionHpb)
        Assert.False(question)
        Assert.NotEmpty(CStr(B.Executer("SELECT HPB FROM SERV_EBICS WHERE ID_SERVEUR = ?", 1)))
        Assert.True(File.Exists(Path.Combine(B.Dossier, "log", "HOSTLOC.HPB")))
    End Sub

    <Fact>
    Public Sub E04_Ful_LaBanqueGardeLesOctetsEtLaRelanceEstOk()
        Dim relance As String = ""
        ' While the result window is shown, the RELANCE row of the file is read as "OK|ORDERID"
        ' and Quitter is clicked to end the program.
        Assert.True(B.Lancer({"/ope+" & B.Remise}, "sultat de la communication", CType(Sub(w)
                                                                                          relance = B.Executer("SELECT OK || '|' || ORDERID FROM RELANCE WHERE NOM_FICHIER = ?", B.Remise)
                                                                                          B.Cliquer("Quitter")
                                                                                      End Sub, Action(Of String))))
        ' Single requires exactly one upload in the inbox; this is the first FUL of the ordered
        ' run.
        Dim recue As String = B.Recues().Single()
        Assert.Equal(File.ReadAllBytes(B.Remise), File.ReadAllBytes(recue))
        ' ORDERID must equal the last four characters of the received file's path.
        Assert.Equal("OK|" & recue.Substring(recue.Length - 4), relance)
    End Sub

    <Fact>
    Public Sub E05_Fdl_SansPlage_UnSegment_DecoupeEnEnregistrements()
        Dim dossier As String = Path.Combine(B.DossierBanque, "outbox", "camt.xxx.cfonb120.stm")
        Directory.CreateDirectory(dossier)
        ' Four 120-character records with no line breaks between them. For example, the record for
        ' "04" holds "30001" at column 3, "EUR" at column 17 and "OPÉRATION" at column 49.
        Dim lignes As String() = {"01", "04", "04", "07"}.Select(Function(code) BanqueEbics24.Enregistrement(120, 1, code, 3, "30001", 17, "EUR", 49, "OPÉRATION")).ToArray()
        File.WriteAllBytes(Path.Combine(dossier, "releve1.txt"), BanqueEbics24.Latin1.GetBytes(String.Concat(lignes)))
        Assert.True(B.Lancer({"/ope+" & B.Releve, "/auto+", "/autoclose+"}))
        ' The program must write the records one per line, each ending in CRLF, with the Latin-1
        ' bytes unchanged.
        Assert.Equal(BanqueEbics24.Latin1.GetBytes(String.Join(vbCrLf, lignes) & vbCrLf), File.ReadAllBytes(B.Releve))
        Assert.Contains("download of 1 file(s) in 1 segment(s)", B.JournalBanque())
    End Sub

    <Fact>
    Public Sub E06_Fdl_PlageDeDates_PlusieursSegments()
        Dim dossier As String = Path.Combine(B.DossierBanque, "outbox", "camt.xxx.cfonb120.stm")
        Directory.CreateDirectory(dossier)
        Dim hasard As New Random(6)
        ' The content is "04" followed by 120 × 13000 − 2 = 1,559,998 printable ASCII characters
        ' from Random(6), with no line breaks. It is ASCII only, so the default UTF-8 write gives
        ' one byte per character.
        Dim contenu As String = "04" & New String(Enumerable.Range(0, 120 * 13000 - 2).Select(Function(i) ChrW(hasard.Next(33, 127))).ToArray())
        Dim fichier As String = Path.Combine(dossier, "releve2.txt")
        File.WriteAllText(fichier, contenu)
        ' The file is dated three days back, and the operation's parameters give that same day as
        ' both start and end.
        Dim jour As Date = Today.AddDays(-3)
        File.SetLastWriteTime(fichier, jour)
        B.Executer("UPDATE OPE_EBICS SET [_PARAMETERS] = ? WHERE ID_OPERATION = ?", "DATE DE DEBUT;" & jour.ToString("yyyy-MM-dd") & "#DATE DE FIN;" & jour.ToString("yyyy-MM-dd") & "#LIBELLÉ;RELEVÉ#", 3)
        ' The old statement is deleted so the comparison sees only this download. CRLF is removed
        ' before comparing because the program cuts the content into lines.
        File.Delete(B.Releve)
        Assert.True(B.Lancer({"/ope+" & B.Releve, "/auto+", "/autoclose+"}))
        Assert.Equal(contenu, File.ReadAllText(B.Releve).Replace(vbCrLf, ""))
        Assert.Matches("download of 1 file\(s\) in [2-9] segment", B.JournalBanque())
        ' After the run, _PARAMETERS must keep only the LIBELLÉ entry; the two date entries are
        ' gone.
        Assert.Equal("LIBELLÉ;RELEVÉ#", B.Executer("SELECT [_PARAMETERS] FROM OPE_EBICS WHERE ID_OPERATION = ?", 3))
    End Sub

    <Fact>
    Public Sub E07_HpdHtdHkdPtk_EcriventLeursFichiers()
        For Each ordre As String In {"HPD", "HTD", "HKD", "PTK"}
            ' The pattern alternates two titles, so either window gets a Return.
            Assert.True(B.Lancer({B.EBI(ordre), "/auto+"}, "tat des utilisateurs|log de transmission", ""))
        Next
        Assert.Contains("<HostID>HOSTLOC</HostID>", File.ReadAllText(Path.Combine(B.Dossier, "key", "HOSTLOC.HPD")))
        Assert.Contains("<HTDResponseOrderData", File.ReadAllText(Path.Combine(B.Dossier, "key", "HOSTLOC-PARTNER1.htd")))
        Assert.Contains("<HKDResponseOrderData", File.ReadAllText(Path.Combine(B.Dossier, "key", "HOSTLOC-PARTNER1.hkd")))
        Assert.Contains("FUL", File.ReadAllText(Path.Combine(B.Dossier, "key", "HOSTLOC-PARTNER1.ptk")))
    End Sub

    <Fact>
    Public Sub E08_Erreurs_CodeDeLaBanque_MauvaisMotDePasse_BanqueAbsente()
        ' With the statement deleted and no new file put in the outbox, the bank's answer must
        ' show up as EBICS_NO_DOWNLOAD_DATA_AVAILABLE in the report.
        File.Delete(B.Releve)
        Assert.True(B.Lancer({"/ope+" & B.Releve, "/auto+", "/autoclose+"}))
        Assert.Contains("EBICS_NO_DOWNLOAD_DATA_AVAILABLE", B.CompteRendu())

        B.Executer("UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = ?", "faux")
        ' The wrong-password window is answered with Return, and the password prompt that follows
        ' gets "faux" again.
        Assert.True(B.Lancer({"/ope+" & B.Remise, "/auto+", "/autoclose+"}, "Mot de passe erron", "", "Mot de passe requis", "faux"))
        Assert.Contains("sultat de la télétransmission : Mot de passe erroné", B.CompteRendu())
        B.Executer("UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = ?", "secret1")

        ' Stopping the bank makes the upload fail on the network. Finally restarts the bank so
        ' later tests still have one even when the assertion fails.
        B.ArreterBanque()
        Try
            Assert.True(B.Lancer({"/ope+" & B.Remise, "/auto+", "/autoclose+"}))
            Assert.Contains("sultat de la télétransmission : Erreur Internet", B.CompteRendu())
        Finally
            B.DemarrerBanque()
        End Try
        ' None of the three failed runs may have delivered a file, so the inbox still holds only
        ' E04's upload.
        Assert.Single(B.Recues())
    End Sub

    <Fact>
    Public Sub E09_Fdl_Banque10107_SeulLEAccentEnColonne104DevientAccolade()
        Dim dossier As String = Path.Combine(B.DossierBanque, "outbox", "camt.xxx.cfonb120.stm")
        Directory.CreateDirectory(dossier)
        ' Each record carries "10107" at column 3; only record "05" gets an "é" at column 104.
        Dim lignes As String() = {"01", "04", "05", "07"}.Select(Function(code) BanqueEbics24.Enregistrement(120, 1, code, 3, "10107", 17, "EUR", 49, "OPÉRATION À DÉBITER", 104, If(code = "05", "é", ""))).ToArray()
        File.WriteAllBytes(Path.Combine(dossier, "releve10107.txt"), BanqueEbics24.Latin1.GetBytes(String.Concat(lignes)))
        File.Delete(B.Releve)
        Assert.True(B.Lancer({"/ope+" & B.Releve, "/auto+", "/autoclose+"}))
        ' Index 103 is column 104. Only that character must turn into "{", while the accents at
        ' column 49 stay as they were.
        lignes(2) = lignes(2).Remove(103, 1).Insert(103, "{")
        Assert.Equal(BanqueEbics24.Latin1.GetBytes(String.Join(vbCrLf, lignes) & vbCrLf), File.ReadAllBytes(B.Releve))
    End Sub

    <Fact>
    Public Sub E09_Ful_FichierVide_LaBanqueGardeLeFichierVide()
        ' The remittance bytes are saved and restored in Finally, so later tests send the real
        ' file.
        Dim contenu As Byte() = File.ReadAllBytes(B.Remise)
        Dim avant As Integer = B.Recues().Length
        File.WriteAllBytes(B.Remise, New Byte() {})
        Try
            Assert.True(B.Lancer({"/ope+" & B.Remise, "/auto+", "/autoclose+"}))
        Finally
            File.WriteAllBytes(B.Remise, contenu)
        End Try
        Assert.Equal(avant + 1, B.Recues().Length)
        ' One of the received files must be empty.
        Assert.Contains(B.Recues(), Function(f) New FileInfo(f).Length = 0)
    End Sub

    <Fact>
    Public Sub E10_RenewCert_HcsPuisEnvoiSigneDeLaNouvelleCle()
        Dim commandes As String = Path.Combine(B.Dossier, "renouvellement.txt")
        ' The command file holds an HCS switch on one line, and the renewal run must delete it
        ' afterwards.
        File.WriteAllText(commandes, B.EBI("HCS") & vbLf)
        Assert.True(B.Lancer({"/renewcert+", "certificate=sign;file=" & commandes & ";password=secret1"}, "Confirmation de renouvellement", ""))
        Assert.False(File.Exists(commandes))
        ' The profile now points at sign2.p12, taken from the *_NEW columns filled in by the
        ' constructor.
        Assert.EndsWith("sign2.p12", CStr(B.Executer("SELECT CERT_SIGN_CONFIG FROM SERV_EBICS_PROFIL WHERE ID_PROFIL = ?", 1)))
        Assert.Contains("HCS PARTNER1/USER1  000000 keys replaced", B.JournalBanque())

        Dim avant As Integer = B.Recues().Length
        B.Executer("UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = ?", "secret1")
        ' /service runs without any window to answer, and one more file must arrive.
        Assert.True(B.Lancer({"/ope+" & B.Remise, "/service"}))
        Assert.Equal(avant + 1, B.Recues().Length)
    End Sub

    <Fact>
    Public Sub E11_Spr_SuspendPuisEnvoiRefuse()
        ' "vocation" matches the revocation window title, which is answered with Return.
        Assert.True(B.Lancer({B.EBI("SPR"), "/auto+"}, "vocation", ""))
        Assert.Equal("REVOKED", B.Executer("SELECT STATUS FROM SERV_EBICS_PROFIL WHERE ID_PROFIL = ?", 1))
        Assert.Contains("subscriber suspended", B.JournalBanque())
        ' After suspension, the bank must refuse the upload with EBICS_INVALID_USER_OR_USER_STATE.
        Assert.True(B.Lancer({"/ope+" & B.Remise, "/auto+", "/autoclose+"}, "Mot de passe requis", "secret1"))
        Assert.Contains("EBICS_INVALID_USER_OR_USER_STATE", B.CompteRendu())
    End Sub
End Class
