''' <summary>
''' Lays out one run folder with runfolder/layout.sh and loads its Config.XML, whose _DEFAULT_
''' profile points at the bases made there.
''' </summary>
Public Class DossierExecution
    Public ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "bases-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Dim racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"))
            racine = racine.Parent
        End While
        Dim programme As String = Path.Combine(Dossier, "programme")
        Directory.CreateDirectory(programme)
        Dim info As New Diagnostics.ProcessStartInfo("bash", """" & Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh") & """ """ & Dossier & """ """ & programme & """") With {.UseShellExecute = False}
        Using layout As Diagnostics.Process = Diagnostics.Process.Start(info)
            layout.WaitForExit()
            Assert.Equal(0, layout.ExitCode)
        End Using
        TurboDLL.General.gintIdUtilisateur = 4242
        General.GMode_Service = True
        General.GMode_automatique = True
        General.GConfigXMLSe.FichierConfig = Path.Combine(Dossier, "Config.XML")
        Assert.True(General.GConfigXMLSe.Deserialize(Nothing, True))
    End Sub
End Class

''' <summary>
''' Rows of a run folder's base for the tests that start the program: one statement, its values as
''' parameters, through the program's Access provider (reached late-bound, as its OleDb names are also
''' in System.Data).
''' </summary>
Friend Module BaseDeTest
    Friend Sub Executer(ByVal fichier As String, ByVal sql As String, ByVal ParamArray valeurs() As Object)
        Dim connexion As Object = Activator.CreateInstance(GetType(TurboDLL.BaseDeDonnees).Assembly.GetType("System.Data.OleDb.OleDbConnection", True), "Data Source=" & fichier)
        Try
            connexion.Open()
            Dim commande As Object = connexion.CreateCommand()
            commande.CommandText = sql
            For Each valeur As Object In valeurs
                commande.Parameters.AddWithValue("?", valeur)
            Next
            commande.ExecuteNonQuery()
        Finally
            connexion.Dispose()
        End Try
    End Sub
End Module

Public Class AccessBasesTests
    Implements IClassFixture(Of DossierExecution)

    Private ReadOnly mDossier As DossierExecution

    Public Sub New(ByVal dossier As DossierExecution)
        mDossier = dossier
        General.GProfil = "_DEFAULT_"
        General.gintIDEXE = New Random().Next(1, 1000000000)
    End Sub

    ''' <summary>
    ''' Test rows go in with OleDb parameters on the transmission base that OuvertureBases opened.
    ''' The command is reached late-bound: the stand-in's OleDb names are also in System.Data.
    ''' </summary>
    Private Shared Sub Inserer(ByVal sql As String, ByVal ParamArray valeurs() As Object)
        Dim commande As Object = TurboDLL.BaseDeDonnees.objConnTRANS.CreateCommand()
        commande.CommandText = sql
        For Each valeur As Object In valeurs
            commande.Parameters.AddWithValue("?", valeur)
        Next
        commande.ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub InsertionRelance_PuisUpdateRelance_RelitLaLigne()
        Assert.True(General.OuvertureBases())
        Try
            Dim releve As String = Path.Combine(mDossier.Dossier, "REMISES", "RELEVE.txt")
            Inserer("INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (?, ?, ?, ?)", 7, "BANQUE TEST", "30004", "EBICS")
            Inserer("INSERT INTO SERV_EBICS (ID_SERVEUR, URL, HOSTID, PAYS) VALUES (?, ?, ?, ?)", 7, "https://127.0.0.1/ebics", "HOSTTEST", "FR")
            Inserer("INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                    70, 7, "Releve test", releve, "EBICS", "R", "non", "0")
            Inserer("INSERT INTO OPE_EBICS (ID_OPERATION, ORDER_TYPE, _PARAMETERS, FILE_FORMAT) VALUES (?, ?, ?, ?)", 70, "FDL", "", "camt.053")

            Dim operation As Data.DataTable = General.RecupererDonneesBase_obsolete("SELECT * FROM OPERATION WHERE ID_OPERATION = 70;", False, "")
            Assert.Equal(1, Acces_Donnees.InsertionRelance(operation.Rows(0)))
            ' The row now marks the file as being sent, for other executions only.
            Assert.True(General.IsFichierDejaEnEnvoi(releve, General.gintIDEXE + 1))
            Assert.False(General.IsFichierDejaEnEnvoi(releve, General.gintIDEXE))

            Dim traitee As New Communication.TOperation
            traitee.Fichier = releve
            Assert.Equal(1, Acces_Donnees.UpdateRelance(traitee, "OK"))

            Dim relance As Data.DataTable = General.RecupererDonneesBase_obsolete("SELECT Nom_serveur, Nom_operation, Nom_fichier, OK, ORDERID, DATA_COMPL AS Signature_Jointe FROM RELANCE WHERE IDEXE=" & General.gintIDEXE & " ORDER BY ID_RELANCE", False, "")
            Assert.Equal(1, relance.Rows.Count)
            Assert.Equal("BANQUE TEST", relance.Rows(0)("Nom_serveur"))
            Assert.Equal("Releve test", relance.Rows(0)("Nom_operation"))
            Assert.Equal(releve, relance.Rows(0)("Nom_fichier"))
            Assert.Equal("OK", relance.Rows(0)("OK"))
        Finally
            General.FermetureBases()
        End Try
    End Sub

    ''' <summary>
    ''' ISNULL(OK) is Access's null test: rows with no status or an empty one are marked, a row
    ''' already OK keeps its status.
    ''' </summary>
    <Fact>
    Public Sub InterruptionUtilisateurRelance_MarqueSeulementLesLignesSansStatut()
        Assert.True(General.OuvertureBases())
        Try
            For Each statut As Object In {DBNull.Value, "", "OK"}
                Inserer("INSERT INTO RELANCE (NOM_FICHIER, OK, IDEXE) VALUES (?, ?, ?)", "F" & statut.ToString(), statut, General.gintIDEXE)
            Next

            Acces_Donnees.InterruptionUtilisateurRelance()

            Dim relance As Data.DataTable = General.RecupererDonneesBase_obsolete("SELECT * FROM RELANCE WHERE IDEXE=" & General.gintIDEXE & " ORDER BY ID_RELANCE;", False, "")
            Assert.Equal({"Interruption par l'utilisateur", "Interruption par l'utilisateur", "OK"},
                         relance.Rows.Cast(Of Data.DataRow)().Select(Function(r) CStr(r("OK"))).ToArray())
        Finally
            General.FermetureBases()
        End Try
    End Sub

    ''' <summary>
    ''' With /reseau+, opening the bases takes the lock: a connexion row under this user's id,
    ''' which Deconnexionverrouillage removes.
    ''' </summary>
    <Fact>
    Public Sub OuvertureBasesEnReseau_PrendPuisRendLeVerrou()
        General.Mode_Reseau = True
        Try
            Assert.True(General.OuvertureBases())
            Dim verrou As Data.DataTable = Connexion.RecupererDonneesBaseConnexion("SELECT idUtilisateur, TypeElement FROM connexion;")
            Assert.Equal(1, verrou.Rows.Count)
            Assert.Equal("4242", CStr(verrou.Rows(0)("idUtilisateur")))

            Assert.True(Connexion.Deconnexionverrouillage())
            Assert.Equal(0, Connexion.RecupererDonneesBaseConnexion("SELECT * FROM connexion;").Rows.Count)
        Finally
            General.Mode_Reseau = False
            General.FermetureBases()
        End Try
    End Sub
End Class
