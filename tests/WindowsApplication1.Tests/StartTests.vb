Imports System.Diagnostics
Imports System.Threading

''' <summary>
''' The program as a user starts it: a run folder laid out by runfolder/layout.sh from this test's
''' bin folder, then "mono WindowsApplication1.exe switches" on the tests' display, with its
''' windows found and driven by xdotool. Every run is killed at the end of its test.
''' </summary>
Public Class StartTests

    Private Const Parametres As String = "^Parametrage de la communication$"
    Private Const Message As String = "^T.+l.+transmission$"

    Private mDossier As String
    Private mProgramme As Process

    Private ReadOnly Property Ini As String
        Get
            Return Path.Combine(mDossier, "bp_etew.ini")
        End Get
    End Property

    Private Shared Function Executer(ByVal programme As String, ByVal arguments As String) As String
        Dim info As New ProcessStartInfo(programme, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using outil As Process = Process.Start(info)
            Dim sortie As Tasks.Task(Of String) = outil.StandardOutput.ReadToEndAsync()
            If Not outil.WaitForExit(120000) Then outil.Kill()
            Return sortie.Result.Trim()
        End Using
    End Function

    Private Sub Disposer()
        mDossier = Path.Combine(Path.GetTempPath(), "start-" & Guid.NewGuid().ToString("N"))
        Dim racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"))
            racine = racine.Parent
        End While
        Executer("sh", """" & Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh") & """ """ & mDossier & """ """ & AppDomain.CurrentDomain.BaseDirectory & """")
        Assert.True(File.Exists(Path.Combine(mDossier, "WindowsApplication1.exe")))
    End Sub

    Private Sub Demarrer(ByVal switches As String)
        Dim info As New ProcessStartInfo("mono", "WindowsApplication1.exe " & switches) With {.UseShellExecute = False, .WorkingDirectory = mDossier}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        mProgramme = Process.Start(info)
    End Sub

    ''' <summary>The program ends by itself within the time, with this exit code.</summary>
    Private Sub Fin(ByVal code As Integer)
        Assert.True(mProgramme.WaitForExit(30000), "the program did not end")
        Assert.Equal(code, mProgramme.ExitCode)
    End Sub

    Private Sub Arreter()
        If mProgramme IsNot Nothing Then
            If Not mProgramme.HasExited Then mProgramme.Kill()
            mProgramme.WaitForExit(10000)
            mProgramme.Dispose()
            mProgramme = Nothing
        End If
        Try
            Directory.Delete(mDossier, True)
        Catch
        End Try
    End Sub

    ''' <summary>The visible window of that name, or "" when none shows within the time.</summary>
    Private Shared Function Fenetre(ByVal nom As String, Optional ByVal secondes As Integer = 60) As String
        Dim limite As DateTime = DateTime.Now.AddSeconds(secondes)
        Do
            Dim id As String = Executer("xdotool", "search --onlyvisible --name """ & nom & """").Split(ControlChars.Lf)(0).Trim()
            If id <> "" OrElse DateTime.Now > limite Then Return id
            Thread.Sleep(300)
        Loop
    End Function

    Private Shared Sub Cliquer(ByVal fenetre As String, ByVal x As Integer, ByVal y As Integer)
        Assert.NotEqual("", fenetre)
        Executer("xdotool", "mousemove --window " & fenetre & " " & x & " " & y & " click 1")
        Thread.Sleep(500)
    End Sub

    ''' <summary>Answers the program's message box with its default button.</summary>
    Private Shared Sub Valider(ByVal boite As String)
        Assert.NotEqual("", boite)
        Executer("xdotool", "windowfocus " & boite)
        Thread.Sleep(300)
        Executer("xdotool", "key Return")
        Thread.Sleep(700)
    End Sub

    ''' <summary>Types at the end of the FrmParametre box right of that label, cleared first or not.</summary>
    Private Shared Sub Saisir(ByVal libelle As String, ByVal x As Integer, ByVal texte As String, ByVal effacer As Boolean)
        Executer("xdotool", "windowfocus " & Fenetre(Parametres))
        Thread.Sleep(300)
        Cliquer(Fenetre(libelle), x, 7)
        Executer("xdotool", "key End" & If(effacer, " BackSpace BackSpace BackSpace BackSpace", ""))
        If texte <> "" Then Executer("xdotool", "type " & texte)
    End Sub

    <Fact>
    Public Sub NoSwitchAndUnknownSwitchShowTheirMessageAndEndWithCodeZero()
        Disposer()
        Try
            ' No switch: the message comes before Initialisation, which would date the opening.
            Demarrer("")
            Dim boite As String = Fenetre(Message)
            Assert.Equal("", General.LireFichierINI(Ini, "General", "Date_derniere_ouverture", ""))
            Valider(boite)
            Fin(0)

            ' An unknown switch goes through Initialisation (bases, defaults) to the dispatch.
            Demarrer("/inconnu")
            boite = Fenetre(Message)
            Assert.Equal(Format(Now(), "dd/MM/yyyy"), General.LireFichierINI(Ini, "General", "Date_derniere_ouverture", ""))
            Valider(boite)
            Fin(0)
        Finally
            Arreter()
        End Try
    End Sub

    <Fact>
    Public Sub ParamChecksAndSavesTheTypedValuesThatShowAgainAtTheNextStart()
        Disposer()
        Try
            Demarrer("/param")
            Assert.NotEqual("", Fenetre(Parametres))
            Dim essais As String = General.LireFichierINI(Ini, "GENERAL", "Nbre_essais", "")

            ' An empty number of tries, then an empty delay, is refused with a message.
            Saisir("^Nombre d'essais :$", 113, "", True)
            Cliquer(Fenetre("^&Enregistrer$"), 10, 10)
            Valider(Fenetre(Message, 10))
            Assert.Equal(essais, General.LireFichierINI(Ini, "GENERAL", "Nbre_essais", ""))
            Saisir("^Nombre d'essais :$", 113, "7", False)
            Saisir("entre 2 essais :$", 118, "", True)
            Cliquer(Fenetre("^&Enregistrer$"), 10, 10)
            Valider(Fenetre(Message, 10))
            Saisir("entre 2 essais :$", 118, "5", False)
            Cliquer(Fenetre("^&Enregistrer$"), 10, 10)
            Fin(0)
            Assert.Equal("7", General.LireFichierINI(Ini, "GENERAL", "Nbre_essais", ""))
            Assert.Equal("5", General.LireFichierINI(Ini, "GENERAL", "Delai_entre_essais", ""))

            ' The next start shows them: a digit typed after each is saved with them.
            Demarrer("/param")
            Saisir("^Nombre d'essais :$", 113, "2", False)
            Saisir("entre 2 essais :$", 118, "3", False)
            Cliquer(Fenetre("^&Enregistrer$"), 10, 10)
            Fin(0)
            Assert.Equal("72", General.LireFichierINI(Ini, "GENERAL", "Nbre_essais", ""))
            Assert.Equal("53", General.LireFichierINI(Ini, "GENERAL", "Delai_entre_essais", ""))
        Finally
            Arreter()
        End Try
    End Sub

    <Fact>
    Public Sub OpeWithAnEmptyModeOpensTheParametersScreenFirst()
        Disposer()
        Try
            General.EcrireFichierINI(Ini, "MODE", "TYPE", "")
            Dim fichier As String = Path.Combine(mDossier, "REMISES", "remise.txt")
            File.WriteAllText(fichier, "remise")
            Demarrer("/ope+" & fichier)
            Assert.NotEqual("", Fenetre(Parametres))
        Finally
            Arreter()
        End Try
    End Sub

    <Fact>
    Public Sub UnknownProfileIsReportedAndTheProgramEndsWithoutItsScreen()
        Disposer()
        Try
            Demarrer("/param /profils+INCONNU")
            Dim messages As Integer = 0
            Dim boite As String = Fenetre(Message)
            While boite <> "" AndAlso messages < 10
                messages += 1
                Assert.Equal("", Fenetre(Parametres, 0))
                Valider(boite)
                boite = If(mProgramme.HasExited, "", Fenetre(Message, 5))
            End While
            Fin(0)
            ' The profile's message, then the base that its missing data folder leaves unfound.
            Assert.True(messages >= 2)
            Assert.Contains("SE_etew.accdb", File.ReadAllText(Directory.GetFiles(Path.Combine(mDossier, "log"), "log_exception_*")(0)))
        Finally
            Arreter()
        End Try
    End Sub

End Class
