''' <summary>
''' ETEBAC3 as /ope+ with /service runs it: Initialisation_Relance queues the file's operation,
''' Lancement_communication routes it by [MODE] TYPE. In X28 mode Communication_ZaldaLix drives the
''' SimpleEtebac3c stand-in, whose bank is the folder named by ETEBAC3_BANK.
''' </summary>
Public Class Etebac3Tests
    Implements IClassFixture(Of DossierExecution), IClassFixture(Of PasserelleEtebac3)

    ''' <summary>
    ''' Both fixtures are built once for the whole class and shared by its tests.
    ''' </summary>
    Private ReadOnly mDossier As DossierExecution
    Private ReadOnly mBanque As String

    Private ReadOnly mPasserelle As PasserelleEtebac3

    Public Sub New(ByVal dossier As DossierExecution, ByVal passerelle As PasserelleEtebac3)
        mDossier = dossier
        mPasserelle = passerelle
        ' The folder named by ETEBAC3_BANK plays the bank: it keeps the files sent and holds the
        ' files to fetch.
        mBanque = Path.Combine(dossier.Dossier, "etebac3_bank")
        General.GProfil = "_DEFAULT_"
        ' A random run number per test instance lets Lancer find only the RELANCE row written by
        ' this run, even when earlier runs used the same file name.
        General.gintIDEXE = New Random().Next(1, 1000000000)
        General.IniFile = Path.Combine(dossier.Dossier, "bp_etew.ini")
        ZaldaLix_ETEBAC3.LogDebugFile = Path.Combine(dossier.Dossier, "trail", "etebac3c.log")
        ' Set again in every constructor, because the refused-connection test points the variable
        ' at a missing folder.
        Environment.SetEnvironmentVariable("ETEBAC3_BANK", mBanque)
    End Sub

    ''' <summary>
    ''' Adds an ETEBAC3 operation for the file, runs /ope+ on it in the given mode and gives the
    ''' file's RELANCE status.
    ''' </summary>
    Private Function Lancer(ByVal mode As String, ByVal id As Integer, ByVal sens As String, ByVal carte As String, ByVal fichier As String) As String
        ' Four rows tie a server, its ETEBAC details, an operation and its ETEBAC card to one id;
        ' TAILLE is Mid(carte, 5, 4), e.g. "A   0160 CLIENT01" gives "0160".
        For Each ligne As Object() In {
            New Object() {"INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (?, ?, ?, ?)", id, "BANQUE " & id, "30004", "ETEBAC3"},
            New Object() {"INSERT INTO SERV_ETEBAC (ID_SERVEUR, NO_TRANSPAC, DATA_COMPL) VALUES (?, ?, ?)", id, "196288927", ""},
            New Object() {"INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", id, id, "OPE " & id, fichier, "ETEBAC3", sens, "non", "0"},
            New Object() {"INSERT INTO OPE_ETEBAC (ID_OPERATION, CARTE_PARAM, TRAME, RANG, TAILLE) VALUES (?, ?, ?, ?, ?)", id, carte, "non", "0", Mid(carte, 5, 4)}}
            ' The connection is late-bound as Object, so the command and its parameters are
            ' reached the same way.
            Dim commande As Object = TurboDLL.BaseDeDonnees.objConnTRANS.CreateCommand()
            commande.CommandText = ligne(0)
            For Each valeur As Object In ligne.Skip(1)
                ' Parameters are positional "?" markers, so the values must be added in the column
                ' order of the statement.
                commande.Parameters.AddWithValue("?", valeur)
            Next
            commande.ExecuteNonQuery()
        Next
        ' The mode is written before the run, because Lancement_communication picks its route from
        ' [MODE] TYPE.
        General.EcrireFichierINI(General.IniFile, "MODE", "TYPE", mode)
        ' Queues the operation for this file under the current run number; the window's launch
        ' then processes the queue.
        Acces_Donnees.Initialisation_Relance(fichier, "ope")
        General.FrmDialogCommunication = New FormDialogCommunication
        General.FrmDialogCommunication.Lancement_communication()
        Dim statut As Object = TurboDLL.BaseDeDonnees.objConnTRANS.CreateCommand()
        statut.CommandText = "SELECT OK FROM RELANCE WHERE NOM_FICHIER = ? AND IDEXE = ?"
        statut.Parameters.AddWithValue("?", fichier)
        statut.Parameters.AddWithValue("?", General.gintIDEXE)
        ' The OK column holds "OK" on success or the program's error text, which the tests compare
        ' directly.
        Return CStr(statut.ExecuteScalar())
    End Function

    ' The last lines of the communication window: earlier runs of the same process may stand before them.
    Private Function Messages(Optional ByVal derniers As Integer = Integer.MaxValue) As String()
        Dim lignes As String() = General.FrmDialogCommunication.LstMessage.Items.Cast(Of Object)().Select(Function(m) m.ToString()).ToArray()
        ' Skips all but the last lines: with 10 lines and derniers = 8 it skips 2; with the
        ' default, the difference is negative, Math.Max makes it 0 and every line is kept.
        Return lignes.Skip(Math.Max(0, lignes.Length - derniers)).ToArray()
    End Function

    <Fact>
    Public Sub X28_EnvoieUnFichierALaBanquePuisEnRecupereUn()
        ' The bases must open before any row is inserted; Finally closes them even when an assert
        ' fails.
        Assert.True(General.OuvertureBases())
        Try
            ' Two records of 4 + 156 = 160 characters; written in code page 1252, é is one byte,
            ' so each record is 160 bytes, matching the card's "0160".
            Dim enregistrements As String() = {"0302" & New String("A"c, 156), "0602" & New String("é"c, 156)}
            Dim remise As String = Path.Combine(mDossier.Dossier, "REMISES", "VIR160.txt")
            File.WriteAllText(remise, String.Join(vbCrLf, enregistrements) & vbCrLf, System.Text.Encoding.GetEncoding(1252))

            Assert.Equal("OK", Lancer("X28", 31, "A", "A   0160 CLIENT01", remise))
            ' The device sends the Temp copy, records back to back, and the bank keeps a record a line.
            Assert.Equal(File.ReadAllBytes(remise), File.ReadAllBytes(Path.Combine(mBanque, "VIR160.txt.~~~")))
            ' The last eight messages must be exactly the call, card, response and send steps,
            ' each followed by its result.
            Assert.Equal({"Appel du numéro Transpac 196288927", " ... OK", "Envoi de la carte paramètre", " ... OK", "Attente de la réponse du serveur", " ... OK", "Envoi du fichier VIR160.txt", " ... OK"}, Messages(8))

            Dim releve As String = Path.Combine(mDossier.Dossier, "REMISES", "RELEVE120.txt")
            ' The file to fetch is placed in the bank folder before the run; "01" + 118 characters
            ' makes 120, matching the card's "0120".
            File.WriteAllText(Path.Combine(mBanque, "RELEVE120.txt"), "01" & New String("R"c, 118) & vbCrLf & "07" & New String("S"c, 118) & vbCrLf)
            ' Direction R with id 32 fetches the file into the local path named in the operation.
            Assert.Equal("OK", Lancer("X28", 32, "R", "R   0120 CLIENT01", releve))
            Assert.Equal(File.ReadAllText(Path.Combine(mBanque, "RELEVE120.txt")), File.ReadAllText(releve))
            Assert.Contains("Récupération du relevé RELEVE120.txt", Messages())
        Finally
            General.FermetureBases()
        End Try
    End Sub

    <Fact>
    Public Sub X28_ConnexionRefuseeLaisseLaRelanceEnEchecAvecLeMessageDuProgramme()
        Assert.True(General.OuvertureBases())
        Try
            ' The bank folder does not exist, so the connection attempt fails before the card is
            ' sent.
            Environment.SetEnvironmentVariable("ETEBAC3_BANK", Path.Combine(mDossier.Dossier, "banque absente"))
            Dim remise As String = Path.Combine(mDossier.Dossier, "REMISES", "REFUS.txt")
            File.WriteAllText(remise, New String("X"c, 160) & vbCrLf)

            Assert.Equal("Connexion au serveur impossible", Lancer("X28", 33, "A", "A   0160 CLIENT01", remise))
            ' Only the call line and its failure result are shown; no card or file step follows.
            Assert.Equal({"Appel du numéro Transpac 196288927", " ... Echec"}, Messages(2))
        Finally
            General.FermetureBases()
        End Try
    End Sub

    ''' <summary>
    ''' INTERNET mode, from the program's start: a Transpac address of LISTE_SERVEUR_HABILITE goes
    ''' through the H002 exchange at [EBICS] URLEBICS, another one through the web gateway at
    ''' [INTERNET] AdresseWeb. The bank keeps what is sent and serves what waits in etebac/out.
    ''' </summary>
    <Theory>
    <InlineData(41, "196288927")>
    <InlineData(43, "196999999")>
    Public Sub Internet_EnvoieUnFichierALaBanquePuisEnRecupereUn(ByVal id As Integer, ByVal transpac As String)
        ' These steps run against the fixture's separate run folder and the program started as its
        ' own process, not against the objects this class set up.
        With mPasserelle
            Dim remise As String = Path.Combine(.Dossier, "REMISES", "VIR" & id & ".txt")
            Dim releve As String = Path.Combine(.Dossier, "AFB", "REL" & id & ".txt")
            .Executer("INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (?, ?, ?, ?)", id, "BANQUE " & id, "30004", "ETEBAC3")
            .Executer("INSERT INTO SERV_ETEBAC (ID_SERVEUR, NO_TRANSPAC, DATA_COMPL) VALUES (?, ?, ?)", id, transpac, "")
            ' Two operations: id sends the remittance and id + 1 fetches the statement; the
            ' direction is the card's first letter, A or R.
            For Each operation As Object() In {New Object() {id, remise, "A   0160 CLIENT" & id}, New Object() {id + 1, releve, "R   0120 CLIENT" & id}}
                .Executer("INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", operation(0), id, "OPE " & operation(0), operation(1), "ETEBAC3", Left(operation(2), 1), "non", "0")
                .Executer("INSERT INTO OPE_ETEBAC (ID_OPERATION, CARTE_PARAM, TRAME, RANG, TAILLE) VALUES (?, ?, ?, ?, ?)", operation(0), operation(2), "non", "0", Mid(operation(2), 5, 4))
            Next
            ' The second record is 4 + 1 + 6 + 1 + 2 + 1 + 2 + 143 = 160 characters and mixes %,
            ' #, ?, a space and é, so the byte comparison covers more than plain letters.
            File.WriteAllText(remise, "0302" & New String("V"c, 156) & vbCrLf & "0602 100%41 #1 ?é" & New String("+"c, 143) & vbCrLf, System.Text.Encoding.GetEncoding(1252))
            Dim attente As String = Path.Combine(.DossierBanque, "etebac", "out", "REL" & id & ".txt")
            Directory.CreateDirectory(Path.GetDirectoryName(attente))
            ' "07 & '" is 6 characters, so with 114 more the record is 120, and it carries & and a
            ' single quote.
            File.WriteAllText(attente, "01" & New String("R"c, 118) & vbCrLf & "07 & '" & New String("S"c, 114) & vbCrLf)

            ' /ope+ with the file path runs that file's operation; the program must end with exit
            ' code 0.
            Assert.True(.Lancer("/ope+" & remise))
            ' Exactly one file in etebac/in must end with the card without its spaces, e.g. "A
            ' 0160 CLIENT41" gives "A0160CLIENT41", and hold the same bytes as the file sent.
            Assert.Equal(File.ReadAllBytes(remise), File.ReadAllBytes(Directory.GetFiles(Path.Combine(.DossierBanque, "etebac", "in"), "*_A0160CLIENT" & id).Single()))
            Assert.True(.Lancer("/ope+" & releve))
            ' After the fetch the bank has moved the waiting file into etebac/out/done, and the
            ' local copy must match it byte for byte.
            Assert.Equal(File.ReadAllBytes(Path.Combine(.DossierBanque, "etebac", "out", "done", "REL" & id & ".txt")), File.ReadAllBytes(releve))
        End With
    End Sub

End Class

''' <summary>
''' A run folder laid out from the test's bin folder, in INTERNET mode, and the bank stand-in
''' (stubs/Bank, built beforehand) on a free loopback port, which both INI keys point at.
''' </summary>
Public Class PasserelleEtebac3
    Implements IDisposable

    ''' <summary>
    ''' Unique folder per fixture, so parallel or repeated runs do not share a run folder.
    ''' </summary>
    Public ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "etebacip-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly DossierBanque As String = Path.Combine(Dossier, "banque")
    Private ReadOnly Banque As Diagnostics.Process

    Public Sub New()
        Dim racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"))
            racine = racine.Parent
        End While
        ' layout.sh gets the run folder to build and the bin folder to copy from; the fixture
        ' fails at once if it ends badly.
        Assert.True(Demarrer("sh", """" & Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh") & """ """ & Dossier & """ """ & AppDomain.CurrentDomain.BaseDirectory & """"))
        ' Port 0 lets the system choose a free loopback port; the listener is stopped only to
        ' learn that number for the INI keys and the bank's arguments.
        Dim libre As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        libre.Start()
        Dim port As Integer = CType(libre.LocalEndpoint, System.Net.IPEndPoint).Port
        libre.Stop()
        Dim ini As String = Path.Combine(Dossier, "bp_etew.ini")
        ' The H002 exchange and the web gateway both go to the same port on the bank process,
        ' under /ebics and the root.
        General.EcrireFichierINI(ini, "EBICS", "URLEBICS", "http://127.0.0.1:" & port & "/ebics")
        General.EcrireFichierINI(ini, "INTERNET", "AdresseWeb", "http://127.0.0.1:" & port)
        General.EcrireFichierINI(ini, "INTERNET", "Num_Serie_PIE", "PIE001")
        Directory.CreateDirectory(DossierBanque)
        ' Takes the first Bank.exe found in any subfolder of the bank's bin folder.
        Dim exeBanque As String = Directory.GetFiles(Path.Combine(racine.FullName, "stubs", "Bank", "bin"), "Bank.exe", SearchOption.AllDirectories).First()
        Banque = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", """" & exeBanque & """ " & port & " """ & DossierBanque & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The bank's first line of output must arrive within 60 seconds and contain "listening"
        ' before any test may connect.
        Dim ligne As Threading.Tasks.Task(Of String) = Banque.StandardOutput.ReadLineAsync()
        Assert.True(ligne.Wait(60000), "the bank stand-in did not start")
        Assert.Contains("listening", ligne.Result)
    End Sub

    ''' <summary>Runs a command; True when it ends well within two minutes, else it is killed.</summary>
    Public Function Demarrer(ByVal programme As String, ByVal arguments As String) As Boolean
        Dim info As New Diagnostics.ProcessStartInfo(programme, arguments) With {.UseShellExecute = False}
        ' MONO_IOMAP=all makes mono ignore case and separator differences in paths.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using processus As Diagnostics.Process = Diagnostics.Process.Start(info)
            ' 120000 ms is two minutes; on timeout the process is killed and given up to 10
            ' seconds more to end.
            If processus.WaitForExit(120000) Then Return processus.ExitCode = 0
            processus.Kill()
            processus.WaitForExit(10000)
            Return False
        End Using
    End Function

    ''' <summary>The program started from the run folder with the switch, in service mode.</summary>
    Public Function Lancer(ByVal commande As String) As Boolean
        ' exec makes mono take the place of the shell, so a kill on timeout ends the program
        ' itself.
        Return Demarrer("sh", "-c ""cd '" & Dossier & "' && exec mono WindowsApplication1.exe '" & commande & "' /service""")
    End Function

    ''' <summary>A statement on the run folder's transmission base, through the program's stand-in of the Access provider.</summary>
    Public Sub Executer(ByVal sql As String, ByVal ParamArray valeurs() As Object)
        BaseDeTest.Executer(Path.Combine(Dossier, "Donnees", "SE_ETEW.accdb"), sql, valeurs)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The bank process is stopped when the class's tests are done, with up to 10 seconds to
        ' exit.
        Banque.Kill()
        Banque.WaitForExit(10000)
    End Sub
End Class
