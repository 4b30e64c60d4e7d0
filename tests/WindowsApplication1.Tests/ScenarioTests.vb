Imports System.Diagnostics
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' One run folder laid out by runfolder/layout.sh beside the built program (a test's own), whose
''' transmission base holds FTP operations on the loopback server of
''' tests/servers/start-ftp-servers.sh (folder FTP_TEST_DIR, default /srv/ftp-tests; started here
''' when it does not answer): server 1 "FTP local" logs in, server 2 "FTP refuse" has a wrong
''' password. The program runs as a process on the test's display; its windows are found by its
''' process id and answered with xdotool; every run is stopped at the end of its test.
''' </summary>
Public Class ExecutionScenario
    Implements IDisposable

    ''' <summary>
    ''' This is the FTP server's root folder. Distant and Dispose build on it, so the tests and the
    ''' server script must agree on FTP_TEST_DIR.
    ''' </summary>
    Private Shared ReadOnly DossierServeurs As String = If(Environment.GetEnvironmentVariable("FTP_TEST_DIR"), "/srv/ftp-tests")
    ''' <summary>
    ''' These are the first eight hex digits of a new GUID. They prefix every local and remote file,
    ''' so runs sharing one FTP server never touch each other's files, and Dispose deletes only
    ''' files with this prefix.
    ''' </summary>
    Public ReadOnly Id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
    Public ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "scenario-" & Id)
    ''' <summary>
    ''' Every process started by Lancer is kept here, so Dispose can stop it even when an assertion
    ''' fails midway.
    ''' </summary>
    Private ReadOnly mLances As New List(Of Process)

    ''' <summary>The repository's folder.</summary>
    Public ReadOnly Racine As String

    ''' <summary>
    ''' The order matters: the run folder is laid out first, the FTP server is started if port 2121
    ''' is silent, and then the database gets two servers, scenario 1 and its two operations.
    ''' </summary>
    Public Sub New()
        Dim dossierRacine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' The loop walks up from the test binaries' folder until one holds
        ' 002_WindowsApplication1/runfolder/layout.sh.
        While Not File.Exists(Path.Combine(dossierRacine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"))
            dossierRacine = dossierRacine.Parent
        End While
        Racine = dossierRacine.FullName
        ' layout.sh gets the run folder and the build output folder, both quoted because paths may
        ' hold spaces.
        Outil("sh", """" & Path.Combine(Racine, "002_WindowsApplication1", "runfolder", "layout.sh") & """ """ & Dossier & """ """ & AppDomain.CurrentDomain.BaseDirectory & """")
        If Not Ecoute(2121) Then Outil("bash", """" & Path.Combine(Racine, "tests", "servers", "start-ftp-servers.sh") & """ """ & DossierServeurs & """")
        ' Servers 1 and 2 differ only by the password column, 'ftptest' against 'mauvais'.
        ' Scenario 1 is the 'Deux envois' named in /sce+ arguments.
        Sql("INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (1, 'FTP local', '', 'FTP'), (2, 'FTP refuse', '', 'FTP');" &
            "INSERT INTO SERV_FTP VALUES (1, '127.0.0.1', '2121', 'ftptest', 'ftptest', 'FTP'), (2, '127.0.0.1', '2121', 'ftptest', 'mauvais', 'FTP');" &
            "INSERT INTO SCENARIO VALUES (1, 'Deux envois', NULL, 'NON', '');")
        ' Both operations send ("A") through server 1. Each local file holds the operation's name,
        ' which tests compare with the remote file.
        Operation(1, 1, "Envoi A", "a.txt", "A")
        Operation(2, 1, "Envoi B", "b.txt", "A")
        Sql("INSERT INTO SCE_OPE VALUES (1, 1), (1, 2);")
    End Sub

    ''' <summary>An FTP operation on a file of REMISES named with this run's id, which is written when it is sent.</summary>
    Public Sub Operation(ByVal id As Integer, ByVal serveur As Integer, ByVal nom As String, ByVal fichier As String, ByVal sens As String, Optional ByVal plage As String = "non", Optional ByVal debut As Object = Nothing, Optional ByVal fin As Object = Nothing)
        ' The values go in column order: id, server, name, local path, 'FTP', direction, window
        ' flag, start, end, and a final '0', which Sequence reads back before any send. A missing
        ' start or end becomes DBNull, so the column gets SQL NULL.
        Ecrire("INSERT INTO OPERATION VALUES (?, ?, ?, ?, 'FTP', ?, ?, ?, ?, '0')", id, serveur, nom, Local(fichier), sens, plage, If(debut, DBNull.Value), If(fin, DBNull.Value))
        Ecrire("INSERT INTO OPE_FTP VALUES (?, '', 0)", id)
        ' Only a sending operation with a plain file name gets a file. A mask such as m*.txt
        ' creates nothing, and tests write the matching files themselves.
        If sens = "A" AndAlso Not fichier.Contains("*") Then File.WriteAllText(Local(fichier), nom)
    End Sub

    Public Function Local(ByVal fichier As String) As String
        ' With Id "1a2b3c4d" and "a.txt" the result is Dossier/REMISES/1a2b3c4d-a.txt.
        Return Path.Combine(Dossier, "REMISES", Id & "-" & fichier)
    End Function

    Public Function Distant(ByVal fichier As String) As String
        ' Uploads land in the ftp subfolder of the server root under the same prefixed name.
        Return Path.Combine(DossierServeurs, "ftp", Id & "-" & fichier)
    End Function

    Public Function Sql(ByVal requete As String, Optional ByVal base As String = "SE_ETEW") As String
        ' sqlite3 opens the run folder's database file. The statement is wrapped in double quotes
        ' on the command line, so it must contain none; SQL literals use single quotes. Outil
        ' trims the output, so a COUNT reads as "0". base picks another database, such as SE_SOCW
        ' or SE_connexion.
        Return Outil("sqlite3", """" & Path.Combine(Dossier, "Donnees", base & ".accdb") & """ """ & requete & """")
    End Function

    ' A statement with its values as parameters, through the program's stand-in of the Access provider.
    Public Sub Ecrire(ByVal requete As String, ByVal ParamArray valeurs() As Object)
        BaseDeTest.Executer(Path.Combine(Dossier, "Donnees", "SE_ETEW.accdb"), requete, valeurs)
    End Sub

    Public Function Sequence(ByVal operation As Integer) As String
        ' The connection type is looked up by name in the assembly of TurboDLL.BaseDeDonnees and
        ' used late-bound: each member call below is resolved at run time on Object.
        Dim connexion As Object = Activator.CreateInstance(GetType(TurboDLL.BaseDeDonnees).Assembly.GetType("System.Data.OleDb.OleDbConnection", True), "Data Source=" & Path.Combine(Dossier, "Donnees", "SE_ETEW.accdb"))
        Try
            connexion.Open()
            Dim commande As Object = connexion.CreateCommand()
            commande.CommandText = "SELECT SEQUENCE FROM OPERATION WHERE ID_OPERATION = ?"
            commande.Parameters.AddWithValue("?", operation)
            ' The scalar is turned into a string, so tests compare sequences as "0", "1" or "2".
            Return CStr(commande.ExecuteScalar())
        Finally
            ' Disposal sits in Finally so a failed query does not leave the database open.
            connexion.Dispose()
        End Try
    End Function

    ''' <summary>Sets a key of the [GENERAL] section of bp_etew.ini.</summary>
    Public Sub Ini(ByVal cle As String, ByVal valeur As String)
        Dim chemin As String = Path.Combine(Dossier, "bp_etew.ini")
        ' Every line starting with "key=" is dropped, whatever its section. The new line then goes
        ' right after [GENERAL]; if that header is missing, IndexOf gives -1 and the line goes at
        ' the very top.
        Dim lignes As List(Of String) = File.ReadAllLines(chemin).Where(Function(l) Not l.StartsWith(cle & "=")).ToList()
        lignes.Insert(lignes.IndexOf("[GENERAL]") + 1, cle & "=" & valeur)
        File.WriteAllLines(chemin, lignes)
    End Sub

    Public Function Journal(ByVal dossierLog As String, ByVal motif As String) As String
        ' Every file matching the pattern in the log subfolder is read with the system default
        ' encoding and joined with LF. With no match the result is "".
        Return String.Join(vbLf, Directory.GetFiles(Path.Combine(Dossier, dossierLog), motif).Select(Function(f) File.ReadAllText(f, Encoding.Default)))
    End Function

    Public Function Lancer(ByVal ParamArray arguments() As String) As Process
        ' Each argument is wrapped in quotes so "/sce+Deux envois" stays one argument. The working
        ' directory is the run folder, where the program's ini files and Donnees live.
        Dim info As New ProcessStartInfo("mono", "WindowsApplication1.exe " & String.Join(" ", arguments.Select(Function(a) """" & a & """"))) With {.WorkingDirectory = Dossier, .UseShellExecute = False}
        ' MONO_IOMAP=all makes Mono resolve the program's backslash paths and case-mismatched file
        ' names.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim programme As Process = Process.Start(info)
        mLances.Add(programme)
        Return programme
    End Function

    ''' <summary>Waits at most 90 s for the run to end by itself.</summary>
    Public Sub Fin(ByVal programme As Process)
        ' The run is stopped before the assertion, so a hung program is killed even when the test
        ' fails here.
        Dim fini As Boolean = programme.WaitForExit(90000)
        Arreter(programme)
        Assert.True(fini, "the program did not end")
    End Sub

    ''' <summary>Runs the program to its end.</summary>
    Public Sub Executer(ByVal ParamArray arguments() As String)
        Fin(Lancer(arguments))
    End Sub

    ''' <summary>
    ''' Waits up to 45 s for a shown window of the run (a form, or a control by its text) whose
    ''' name is the text given (xdotool matches its bytes: a letter outside ASCII matches any bytes outside it).
    ''' </summary>
    Public Function Fenetre(ByVal programme As Process, ByVal texte As String) As String
        ' The pattern is anchored at the start. Each character above 127 becomes [^ -~]+, and
        ' every other character is kept, so "$" and "." in the text still act as regex. For
        ' example, "Télétransmission$" gives "^T[^ -~]+l[^ -~]+transmission$".
        Dim motif As String = "^" & String.Concat(texte.Select(Function(c) If(AscW(c) > 127, "[^ -~]+", c.ToString())))
        Dim limite As Date = Date.Now.AddSeconds(45)
        Do
            ' verifier is False so an empty search is not a failure; empty output only means
            ' nothing is shown yet.
            Dim fenetres As String = Outil("xdotool", "search --onlyvisible --pid " & programme.Id & " --name """ & motif & """", False)
            If fenetres <> "" Then
                Threading.Thread.Sleep(700)
                ' After a 700 ms pause, the first window id found is returned when several match.
                Return fenetres.Split(ControlChars.Lf)(0)
            End If
            ' Polling fails as soon as the program has exited, or once 45 seconds have passed.
            Assert.False(programme.HasExited, "the program ended before showing " & texte)
            Assert.True(Date.Now < limite, texte & " was not shown")
            Threading.Thread.Sleep(300)
        Loop
    End Function

    ''' <summary>Clicks the control of the run named by its text, at the given place in it.</summary>
    Public Sub Cliquer(ByVal programme As Process, ByVal texte As String, Optional ByVal x As Integer = 5, Optional ByVal y As Integer = 5)
        Dim controle As String = Fenetre(programme, texte)
        ' The run's windows go above those of other tests on the display.
        Outil("xdotool", "search --onlyvisible --maxdepth 1 --pid " & programme.Id & " --name . windowraise %@", False)
        ' The coordinates are relative to the control; the default 5,5 lands just inside its
        ' top-left corner.
        Outil("xdotool", "mousemove --window " & controle & " " & x & " " & y & " click 1")
        Threading.Thread.Sleep(500)
    End Sub

    Public Sub Touche(ByVal programme As Process, ByVal texte As String, ByVal touche As String)
        ' The pointer is moved onto the window at 20,20 first, and then the key is sent.
        Outil("xdotool", "mousemove --window " & Fenetre(programme, texte) & " 20 20 key " & touche)
    End Sub

    Private Shared Function Ecoute(ByVal port As Integer) As Boolean
        Try
            ' A completed connection means something listens on the port. A refusal raises
            ' SocketException and gives False; other exceptions are not caught.
            Using client As New TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Public Shared Function Outil(ByVal programme As String, ByVal arguments As String, Optional ByVal verifier As Boolean = True) As String
        Using outilLance = Process.Start(New ProcessStartInfo(programme, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Standard output is read to its end before WaitForExit, so a full pipe cannot block
            ' the tool.
            Dim sortie As String = outilLance.StandardOutput.ReadToEnd()
            ' A tool must finish within 60 seconds, and it must exit with 0 unless verifier is
            ' False.
            Assert.True(outilLance.WaitForExit(60000))
            If verifier Then Assert.Equal(0, outilLance.ExitCode)
            Return sortie.Trim()
        End Using
    End Function

    Private Shared Sub Arreter(ByVal programme As Process)
        ' Only a running process is killed. The wait of up to 10 seconds lets it release the run
        ' folder's files before Dispose deletes them.
        If Not programme.HasExited Then programme.Kill()
        programme.WaitForExit(10000)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each programme As Process In mLances
            Arreter(programme)
        Next
        ' The run folder is deleted only after every launched run has been stopped.
        Directory.Delete(Dossier, True)
        ' Only this run's prefixed uploads are removed from the shared server folder.
        For Each envoye As String In Directory.GetFiles(Path.Combine(DossierServeurs, "ftp"), Id & "-*")
            File.Delete(envoye)
        Next
    End Sub
End Class

''' <summary>
''' The queue jobs /sce+, /ido+, /MOPE+ and /sepamail_retour from the program's start, the checks
''' before a send, the automatic retries and the result screen, the post-reception copy or script and
''' the /FromTss+ and /reseau+ modes.
''' </summary>
Public Class ScenarioTests

    <Fact>
    Public Sub Scenario_En_Service_Envoie_Ses_Deux_Operations_Puis_Un_Second_Lancement_Est_Refuse()
        Using e As New ExecutionScenario
            ' /service runs the scenario without windows. Each operation's sequence goes from 0 to
            ' 1, and the communication log must hold exactly two success lines. The "." in the
            ' pattern matches the accented letter whatever its encoding.
            e.Executer("/sce+Deux envois", "/service")
            Assert.Equal("Envoi A", File.ReadAllText(e.Distant("a.txt")))
            Assert.Equal("Envoi B", File.ReadAllText(e.Distant("b.txt")))
            Assert.Equal("1", e.Sequence(1))
            Assert.Equal("1", e.Sequence(2))
            Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(e.Journal("LogCommunication", "*.log"), "envoy. avec succ").Count)
            Assert.Contains("Envoi B", File.ReadAllText(Path.Combine(e.Dossier, "log", "cr.txt")))

            ' The same day, the question before a second run: No ends it.
            File.Delete(e.Distant("a.txt"))
            ' a.txt was deleted remotely, so its absence afterwards proves that answering No sends
            ' nothing; sequence 1 also stays at 1.
            Dim programme As Process = e.Lancer("/sce+Deux envois", "/profils+_DEFAULT_")
            e.Fenetre(programme, "Scénario déjà lancé")
            e.Cliquer(programme, "No$")
            e.Fin(programme)
            Assert.False(File.Exists(e.Distant("a.txt")))
            Assert.Equal("1", e.Sequence(1))
        End Using
    End Sub

    <Fact>
    Public Sub Scenario_En_Service_Passe_L_Operation_Dont_Le_Dossier_Manque()
        Using e As New ExecutionScenario
            ' Ecrire is used because the value is a path. Operation 3's folder does not exist; the
            ' scenario still sends b.txt, and operation 3's sequence stays 0.
            e.Ecrire("INSERT INTO OPERATION VALUES (3, 1, 'Envoi C', ?, 'FTP', 'A', 'non', NULL, NULL, '0')", Path.Combine(e.Dossier, "ABSENT", "c.txt"))
            e.Sql("INSERT INTO OPE_FTP VALUES (3, '', 0); INSERT INTO SCE_OPE VALUES (1, 3);")
            e.Executer("/sce+Deux envois", "/service")
            Assert.Equal("Envoi B", File.ReadAllText(e.Distant("b.txt")))
            Assert.Equal("0", e.Sequence(3))
        End Using
    End Sub

    <Fact>
    Public Sub Scenario_Inconnu_Est_Journalise_En_Service_Et_Scenario_Vide_Annonce()
        Using e As New ExecutionScenario
            ' In service mode an unknown scenario shows no window; its message goes only to the
            ' exception log.
            e.Executer("/sce+Inconnu", "/service")
            Assert.Contains("Le scénario Inconnu n'a pas été trouvé dans la table scénario", e.Journal("log", "log_exception_*.txt"))

            ' An empty scenario run interactively shows a Télétransmission message, which OK
            ' closes.
            e.Sql("INSERT INTO SCENARIO VALUES (2, 'Vide', NULL, 'NON', '');")
            Dim programme As Process = e.Lancer("/sce+Vide", "/profils+_DEFAULT_")
            e.Fenetre(programme, "Télétransmission$")
            e.Cliquer(programme, "OK$")
            e.Fin(programme)
        End Using
    End Sub

    <Fact>
    Public Sub Scenario_Coche_Ses_Operations_Et_Le_Resultat_Se_Quitte()
        Using e As New ExecutionScenario
            Dim programme As Process = e.Lancer("/sce+Deux envois", "/profils+_DEFAULT_")
            ' Unticks the second row of the grid, under its header and first row.
            e.Cliquer(programme, "Selection des opérations à exécuter$", 16, 55)
            e.Cliquer(programme, "Valider$")
            e.Fenetre(programme, "Résultat de la communication$")
            e.Cliquer(programme, "Quitter$")
            e.Fin(programme)
            Assert.True(File.Exists(e.Distant("a.txt")))
            Assert.False(File.Exists(e.Distant("b.txt")))
            ' The unticked operation is not sent, and its sequence stays at 0.
            Assert.Equal("0", e.Sequence(2))
        End Using
    End Sub

    <Fact>
    Public Sub Tout_Selectionner_Laisse_Decochee_L_Operation_Dont_Le_Fichier_Manque()
        Using e As New ExecutionScenario
            File.Delete(e.Local("b.txt"))
            Dim programme As Process = e.Lancer("/sce+Deux envois", "/profils+_DEFAULT_")
            ' The toggle is clicked twice. The operation whose local file was deleted must not be
            ' sent, while a.txt still is.
            e.Cliquer(programme, "Tout sélectionner/déselectionner$")
            e.Cliquer(programme, "Tout sélectionner/déselectionner$")
            e.Cliquer(programme, "Valider$")
            e.Fenetre(programme, "Résultat de la communication$")
            e.Cliquer(programme, "Quitter$")
            e.Fin(programme)
            Assert.True(File.Exists(e.Distant("a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub Scenario_Programme_Passe_La_Main_Au_Planificateur()
        Using e As New ExecutionScenario
            ' PROGRAM='OUI' with a time makes the program ask whether to run now or at that time.
            e.Sql("UPDATE SCENARIO SET PROGRAM='OUI', HEURE_LANCE='06:30' WHERE ID_SCENARIO=1;")
            Dim programme As Process = e.Lancer("/sce+Deux envois", "/profils+_DEFAULT_")
            ' Each unescaped "." in the pattern matches any one character of the title around
            ' 06:30.
            e.Fenetre(programme, "Souhaitez-vous lancer le scénario maintenant ou à l'heure programmée .06:30. .$")
            e.Cliquer(programme, "A l'heure programmée$")
            e.Fin(programme)
            Dim ligne As String = Path.Combine(e.Dossier, "SchedulerScenario_v2.txt")
            ' The scheduler file may appear after the program exits, so it is polled 20 times at
            ' 250 ms, about 5 seconds.
            For attente As Integer = 1 To 20
                If File.Exists(ligne) Then Exit For
                Threading.Thread.Sleep(250)
            Next
            ' The line repeats the scenario, the chosen time and the profile, in that order.
            Assert.Equal("/sce+Deux envois /heure+06:30 /profils+_DEFAULT_", File.ReadAllText(ligne).Trim())
            Assert.False(File.Exists(e.Distant("a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub Operation_Par_Id_Envoie_Son_Fichier_Et_Un_Id_Inconnu_Est_Refuse()
        Using e As New ExecutionScenario
            e.Executer("/ido+2", "/service")
            Assert.Equal("Envoi B", File.ReadAllText(e.Distant("b.txt")))
            Assert.Equal("1", e.Sequence(2))

            ' An unknown operation id shows a message, and RELANCE stays empty.
            Dim programme As Process = e.Lancer("/ido+99", "/profils+_DEFAULT_")
            e.Fenetre(programme, "Télétransmission$")
            e.Cliquer(programme, "OK$")
            e.Fin(programme)
            Assert.Equal("0", e.Sql("SELECT COUNT(*) FROM RELANCE"))
        End Using
    End Sub

    <Fact>
    Public Sub Liste_MOPE_Envoie_Ses_Fichiers_Et_Fait_Choisir_L_Operation_D_Un_Fichier_Ambigu()
        Using e As New ExecutionScenario
            ' Two operations share the local file d.txt, on servers 1 and 2, and both passwords
            ' are set right. Down in the choice moves to the second entry, so D2's content is
            ' sent: operation 6 gets sequence 1 and operation 5 stays 0.
            e.Operation(5, 1, "Envoi D1", "d.txt", "A")
            e.Operation(6, 2, "Envoi D2", "d.txt", "A")
            e.Sql("UPDATE SERV_FTP SET MDP='ftptest';")
            ' The list in log/Scenario_Fichier.XML names the local files that /MOPE+ should send.
            File.WriteAllText(Path.Combine(e.Dossier, "log", "Scenario_Fichier.XML"),
                              "<Liste_Fichier><Fichier>" & e.Local("a.txt") & "</Fichier><Fichier>" & e.Local("d.txt") & "</Fichier></Liste_Fichier>")
            Dim programme As Process = e.Lancer("/MOPE+", "/auto+", "/autoclose+")
            e.Fenetre(programme, "Sélection des fichiers à envoyer$")
            e.Cliquer(programme, "Valider$")
            e.Touche(programme, "Sélectionnez une opération$", "Down")
            e.Cliquer(programme, "Valider$")
            e.Fin(programme)
            Assert.Equal("Envoi A", File.ReadAllText(e.Distant("a.txt")))
            Assert.Equal("Envoi D2", File.ReadAllText(e.Distant("d.txt")))
            Assert.Equal("0", e.Sequence(5))
            Assert.Equal("1", e.Sequence(6))
        End Using
    End Sub

    <Fact>
    Public Sub Liste_MOPE_Illisible_Est_Signalee_Et_Arrete_Le_Lancement()
        Using e As New ExecutionScenario
            File.WriteAllText(Path.Combine(e.Dossier, "log", "Scenario_Fichier.XML"), "illisible")
            Dim programme As Process = e.Lancer("/MOPE+", "/auto+", "/autoclose+")
            e.Fenetre(programme, "Télétransmission$")
            e.Cliquer(programme, "OK$")
            e.Fin(programme)
        End Using
    End Sub

    <Fact>
    Public Sub Echap_Sur_Le_Choix_De_L_Operation_D_Un_Fichier_N_Envoie_Rien()
        Using e As New ExecutionScenario
            e.Operation(5, 1, "Envoi D1", "d.txt", "A")
            e.Operation(6, 1, "Envoi D2", "d.txt", "A")
            ' /ope+ with a path shared by two operations asks which one to use. Escape sends
            ' nothing and records nothing in RELANCE.
            Dim programme As Process = e.Lancer("/ope+" & e.Local("d.txt"), "/profils+_DEFAULT_", "/autoclose+")
            e.Touche(programme, "Sélectionnez une opération$", "Escape")
            e.Fin(programme)
            Assert.False(File.Exists(e.Distant("d.txt")))
            Assert.Equal("0", e.Sql("SELECT COUNT(*) FROM RELANCE"))
        End Using
    End Sub

    <Fact>
    Public Sub Echap_Sur_Le_Choix_De_L_Operation_Du_Scenario_Tout_Envoyer_Le_Laisse_Inchange()
        Using e As New ExecutionScenario
            e.Operation(5, 1, "Envoi D1", "d.txt", "A")
            e.Operation(6, 1, "Envoi D2", "d.txt", "A")
            ' Scenario -1 holds operation 6. After Escape its single row must be unchanged.
            e.Sql("INSERT INTO SCE_OPE VALUES (-1, 6);")
            Dim programme As Process = e.Lancer("/MOPE+", "/auto+", "/autoclose+")
            e.Touche(programme, "Sélectionnez une opération$", "Escape")
            e.Fin(programme)
            Assert.Equal("6", e.Sql("SELECT ID_OPERATION FROM SCE_OPE WHERE ID_SCENARIO = -1"))
            Assert.False(File.Exists(e.Distant("d.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub MOPE_Sans_Liste_Envoie_Le_Scenario_Tout_Envoyer()
        Using e As New ExecutionScenario
            ' With no list file and scenario -1 empty, a message is shown. Once -1 holds
            ' operations 1 and 2, the same arguments send both.
            Dim programme As Process = e.Lancer("/MOPE+", "/auto+", "/autoclose+")
            e.Fenetre(programme, "Télétransmission$")
            e.Cliquer(programme, "OK$")
            e.Fin(programme)

            e.Sql("INSERT INTO SCE_OPE VALUES (-1, 1), (-1, 2);")
            e.Executer("/MOPE+", "/auto+", "/autoclose+")
            Assert.Equal("Envoi A", File.ReadAllText(e.Distant("a.txt")))
            Assert.Equal("Envoi B", File.ReadAllText(e.Distant("b.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub Operation_Masquee_Fait_Choisir_Ses_Fichiers()
        Using e As New ExecutionScenario
            e.Operation(4, 1, "Envoi M", "m*.txt", "A")
            File.WriteAllText(e.Local("m1.txt"), "m1")
            File.WriteAllText(e.Local("m2.txt"), "m2")
            ' Run interactively, the mask operation lists m1 and m2 for selection, and Valider
            ' sends both.
            Dim programme As Process = e.Lancer("/ido+4", "/profils+_DEFAULT_")
            e.Fenetre(programme, "Sélection des fichiers à envoyer$")
            e.Cliquer(programme, "Valider$")
            e.Cliquer(programme, "Quitter$")
            e.Fin(programme)
            Assert.Equal("m1", File.ReadAllText(e.Distant("m1.txt")))
            Assert.Equal("m2", File.ReadAllText(e.Distant("m2.txt")))

            ' Unattended, every file of the mask goes without the selection.
            File.WriteAllText(e.Local("m3.txt"), "m3")
            e.Executer("/ido+4", "/auto+", "/autoclose+")
            Assert.Equal("m3", File.ReadAllText(e.Distant("m3.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub Echec_Est_Reessaye_Puis_Relance_Confirme_Et_Imprime_Depuis_Le_Resultat()
        Using e As New ExecutionScenario
            e.Operation(3, 2, "Envoi C", "c.txt", "A")
            ' With one retry and a 3-second delay, server 2's wrong password makes the first
            ' attempt fail and a countdown appear.
            e.Ini("Nbre_essais", "1")
            e.Ini("Delai_entre_essais", "3")
            Dim script As String = Path.Combine(e.Dossier, "confirmation.sh")
            ' The script writes "confirme" followed by its argument count into script.txt.
            File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo confirme $# > """ & script & ".txt""" & vbLf)
            ExecutionScenario.Outil("chmod", "+x """ & script & """")
            e.Ini("Confirmation_autre", script)

            Dim programme As Process = e.Lancer("/ido+3", "/auto+")
            e.Fenetre(programme, "La communication va être relancée dans")
            e.Fenetre(programme, "Relancer$")
            Assert.Contains("Fin de l'essai n°1", e.Journal("LogCommunication", "*.log"))
            Assert.False(File.Exists(e.Distant("c.txt")))

            ' The password is fixed before Relancer is clicked, so the retry succeeds.
            e.Sql("UPDATE SERV_FTP SET MDP='ftptest' WHERE ID_SERVEUR=2;")
            e.Cliquer(programme, "Relancer$")
            e.Cliquer(programme, "Confirmer la Télétransmission du fichier selectionné$")

            ' The report log\cr.txt goes to the default printer, a cups-pdf queue.
            Dim imprimes As String = "/tmp/cups-pdf-tests"
            ' start-cups.sh is given the folder that receives the PDFs. Counting before printing
            ' lets the new file be detected.
            ExecutionScenario.Outil("bash", """" & Path.Combine(e.Racine, "tests", "servers", "start-cups.sh") & """ " & imprimes)
            Dim avant As Integer = Directory.GetFiles(imprimes, "*.pdf").Length
            e.Cliquer(programme, "Imprimer Compte-Rendu$")
            e.Fenetre(programme, "Print$")
            e.Cliquer(programme, "OK$")
            ' The new PDF is awaited 60 times at 500 ms, up to 30 seconds.
            For attente As Integer = 1 To 60
                If Directory.GetFiles(imprimes, "*.pdf").Length > avant Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Assert.Equal(avant + 1, Directory.GetFiles(imprimes, "*.pdf").Length)

            e.Cliquer(programme, "Quitter$")
            e.Fin(programme)
            Assert.Equal("Envoi C", File.ReadAllText(e.Distant("c.txt")))
            ' The other application gets no argument.
            Assert.Equal("confirme 0", File.ReadAllText(script & ".txt").Trim())
        End Using
    End Sub

    <Fact>
    Public Sub Nombre_D_Essais_Vide_Dans_L_Ini_Termine_La_Communication_Sans_Relance()
        Using e As New ExecutionScenario
            ' An empty retry count must still let the single send complete.
            e.Ini("Nbre_essais", "")
            e.Executer("/ido+1", "/auto+", "/autoclose+")
            Assert.Equal("Envoi A", File.ReadAllText(e.Distant("a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub Controles_Avant_Envoi_Plage_Horaire_Releve_Existant_Et_Fichier_Deja_En_Envoi()
        Using e As New ExecutionScenario
            ' A window of one minute, twelve hours from now.
            Dim debut As Date = Date.Today.AddHours((Date.Now.Hour + 12) Mod 24)
            e.Operation(8, 1, "Envoi H", "h.txt", "A", "oui", debut.ToString("yyyy-MM-dd HH:mm:ss"), debut.AddMinutes(1).ToString("yyyy-MM-dd HH:mm:ss"))
            Dim programme As Process = e.Lancer("/ido+8", "/profils+_DEFAULT_")
            e.Fenetre(programme, "Télétransmission$")
            ' No refuses to send outside the window.
            e.Cliquer(programme, "No$")
            e.Fin(programme)
            Assert.False(File.Exists(e.Distant("h.txt")))

            ' A reception whose local file already exists asks first; No keeps the old content.
            e.Operation(7, 1, "Reception R", "r.txt", "R")
            File.WriteAllText(e.Local("r.txt"), "ancien")
            programme = e.Lancer("/ido+7", "/profils+_DEFAULT_", "/autoclose+")
            e.Fenetre(programme, "Relevé déjà existant$")
            e.Cliquer(programme, "No$")
            e.Fin(programme)
            Assert.Equal("ancien", File.ReadAllText(e.Local("r.txt")))

            ' A RELANCE row for a.txt stamped now with OK = 'OK' produces the send-conflict
            ' message, and nothing is sent.
            e.Ecrire("INSERT INTO RELANCE (NOM_FICHIER, IDEXE, TIMESTAMP_EXE, OK) VALUES (?, 1, ?, 'OK')", e.Local("a.txt"), Date.Now.ToString("yyyy-MM-dd HH:mm:ss"))
            programme = e.Lancer("/ido+1", "/profils+_DEFAULT_", "/autoclose+")
            e.Fenetre(programme, "Télétransmission : Conflit d'envoi$")
            e.Cliquer(programme, "OK$")
            e.Fin(programme)
            Assert.False(File.Exists(e.Distant("a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub Retour_SEPAmail_Liste_Ses_Receptions_Et_Les_Lance()
        Using e As New ExecutionScenario
            ' The EBICS server points at port 9 on the loopback address. Reception operation 9
            ' must appear in log/Scenario_SEPAmail.XML.
            e.Sql("INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (3, 'EBICS local', '', 'EBICS');" &
                  "INSERT INTO SERV_EBICS (ID_SERVEUR, URL, HOSTID, PAYS, VERSION_SERV) VALUES (3, 'http://127.0.0.1:9/ebics', 'HOST', 'FR', '');" &
                  "INSERT INTO OPERATION VALUES (9, 3, 'Retour SEPAmail', '" & e.Local("sepamail.xml") & "', 'EBICS', 'R', 'non', NULL, NULL, '0');" &
                  "INSERT INTO OPE_EBICS VALUES (9, 'FDL', '', 'pain.002.001.03.psr');")
            Dim programme As Process = e.Lancer("/sepamail_retour", "/profils+_DEFAULT_")
            ' The listed reception reaches the EBICS engine, which stops on the profile that this
            ' server lacks, as the code says.
            e.Fenetre(programme, "Télétransmission$")
            Assert.Contains(e.Local("sepamail.xml"), File.ReadAllText(Path.Combine(e.Dossier, "log", "Scenario_SEPAmail.XML")))
            e.Cliquer(programme, "OK$")
            e.Fin(programme)
        End Using
    End Sub

    <Fact>
    Public Sub Controle_BBAN_IBAN_Avant_Envoi_Montre_Le_Rapport_Qui_Annule_Les_Envois()
        Using e As New ExecutionScenario
            ' The certificate configuration names a file that the run folder does not contain.
            Dim certificat As String = "PKCS12;" & Path.Combine(e.Dossier, "key", "absent.p12")
            e.Sql("INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (3, 'EBICS local', '', 'EBICS');" &
                  "INSERT INTO SERV_EBICS (ID_SERVEUR, URL, HOSTID, PAYS, VERSION_SERV) VALUES (3, 'http://127.0.0.1:9/ebics', 'HOST', 'FR', '');" &
                  "INSERT INTO SERV_EBICS_PROFIL (ID_PROFIL, ID_SERVEUR, NOM_PROFIL_SE, USERID, PARTNERID, CERT_AUTH_CONFIG, CERT_ENCR_CONFIG, CERT_SIGN_CONFIG) VALUES (1, 3, '_DEFAULT_', 'USER', 'PARTNER', '" & certificat & "', '" & certificat & "', '" & certificat & "');" &
                  "INSERT INTO OPERATION VALUES (10, 3, 'Envoi ETR', '" & e.Local("etr.txt") & "', 'EBICS', 'A', 'non', NULL, NULL, '0');" &
                  "INSERT INTO OPE_EBICS VALUES (10, 'FUL', '', 'pain.001.001.03');")
            ' A CFONB 320 transfer whose issuer IBAN has a wrong key.
            File.WriteAllText(e.Local("etr.txt"), ("03PI" & Space(196) & "FR0012345678901234567890123".PadRight(34) & "EUR").PadRight(320) & vbCrLf)
            Dim bpeuro As String = Path.Combine(e.Dossier, "bpeuro.ini")
            ' Turning the switch on in bpeuro.ini makes the program analyse the file before
            ' sending. Cancelling everything records an OK value beginning with "Interruption".
            File.WriteAllText(bpeuro, File.ReadAllText(bpeuro).Replace("ControleBbanIbanAvantEnvoi=False", "ControleBbanIbanAvantEnvoi=True"))

            Dim programme As Process = e.Lancer("/ido+10", "/profils+_DEFAULT_")
            e.Fenetre(programme, "Rapport d'analyse$")
            e.Cliquer(programme, "Annuler tous les envois$")
            e.Fenetre(programme, "Résultat de la communication$")
            Assert.StartsWith("Interruption", e.Sql("SELECT OK FROM RELANCE"))
            e.Cliquer(programme, "Quitter$")
            e.Fin(programme)
        End Using
    End Sub

    <Fact>
    Public Sub Reception_Copiee_Ou_Passee_A_Un_Script_Apres_Recuperation()
        Using e As New ExecutionScenario
            e.Operation(7, 1, "Reception R", "r.txt", "R")
            ' The remote file exists, and the appended section asks for a copy into COPIES after
            ' reception.
            File.WriteAllText(e.Distant("r.txt"), "releve")
            Dim copies As String = Path.Combine(e.Dossier, "COPIES")
            Directory.CreateDirectory(copies)
            File.AppendAllText(Path.Combine(e.Dossier, "bp_etew.ini"), "[TRAITEMENT_POST_RECUPERATION]" & vbLf & "COMMANDE=COPY" & vbLf & "PATH_COPY=" & copies & vbLf)
            e.Executer("/ido+7", "/service")
            Assert.Equal("releve", File.ReadAllText(e.Local("r.txt")))
            ' The copy keeps the received file's prefixed name.
            Assert.Equal("releve", File.ReadAllText(Path.Combine(copies, e.Id & "-r.txt")))

            ' A script gets the received file and the profile.
            Dim script As String = Path.Combine(e.Dossier, "apres.sh")
            File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$1|$2"" > """ & script & ".txt""" & vbLf)
            ExecutionScenario.Outil("chmod", "+x """ & script & """")
            Dim ini As String = Path.Combine(e.Dossier, "bp_etew.ini")
            ' COPY becomes SCRIPT with the script's path. The script writes "$1|$2", which is the
            ' received path and the profile.
            File.WriteAllText(ini, File.ReadAllText(ini).Replace("COMMANDE=COPY", "COMMANDE=SCRIPT" & vbLf & "PATH_SCRIPT=" & script))
            File.WriteAllText(e.Distant("r.txt"), "releve 2")
            e.Executer("/ido+7", "/service")
            Assert.Equal("releve 2", File.ReadAllText(e.Local("r.txt")))
            ' The script's output is polled 20 times at 250 ms.
            For attente As Integer = 1 To 20
                If File.Exists(script & ".txt") Then Exit For
                Threading.Thread.Sleep(250)
            Next
            Assert.Equal(e.Local("r.txt") & "|_DEFAULT_", File.ReadAllText(script & ".txt").Trim())
        End Using
    End Sub

    <Fact>
    Public Sub Depuis_TSS_Note_L_Etat_Et_En_Reseau_Le_Verrou_D_Un_Autre_Arrete()
        Using e As New ExecutionScenario
            ' /FromTss+ writes OK into AUTH_SEV2 of the SE_SOCW database.
            e.Executer("/ido+1", "/FromTss+")
            Assert.Equal("OK", e.Sql("SELECT ETAT_TELETRANS_AUTO FROM AUTH_SEV2", "SE_SOCW"))
            Assert.Equal("1", e.Sequence(1))

            ' A connexion row from machine 'autre' makes a /reseau+ run stop with an exception log
            ' entry, so sequence 1 stays at 1.
            e.Sql("INSERT INTO connexion (idUtilisateur, NomMachine, idModule, idSociete, TypeElement) VALUES ('77', 'autre', 5, 0, 56);", "SE_connexion")
            e.Executer("/ido+1", "/reseau+", "/service")
            Assert.Contains("en cours d'utilisation par une autre personne", e.Journal("log", "log_exception_*.txt"))
            Assert.Equal("1", e.Sequence(1))

            e.Sql("DELETE FROM connexion;", "SE_connexion")
            ' With no lock the run sends: the sequence goes to 2, and the program leaves no
            ' connexion row behind.
            e.Executer("/ido+1", "/reseau+", "/service")
            Assert.Equal("2", e.Sequence(1))
            Assert.Equal("0", e.Sql("SELECT COUNT(*) FROM connexion", "SE_connexion"))
        End Using
    End Sub

End Class
