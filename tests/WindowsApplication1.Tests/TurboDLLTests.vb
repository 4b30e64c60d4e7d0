Imports System.Data.SqlClient
Imports TurboDLL

' The program's modules hold one set of connections and settings: test classes run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' TurboDLL as the program uses it: its bases through BaseDeDonnees, its logs, its INI files and the
''' content of the files it sends. The bases are those of a run folder laid out by layout.sh.
''' </summary>
Public Class TurboDLLTests
    Implements IClassFixture(Of DossierExecution)

    Private ReadOnly mDossier As String

    Public Sub New(ByVal dossier As DossierExecution)
        mDossier = dossier.Dossier
        General.GProfil = "_DEFAULT_"
        General.gintIDEXE = New Random().Next(1, 1000000000)
        General.GConfigXMLSe.FichierConfig = Path.Combine(mDossier, "Config.XML")
        Assert.True(General.GConfigXMLSe.Deserialize(Nothing, True))
        Communication.GDirectoryLogTechnique = Path.Combine(mDossier, "log")
    End Sub

    Private Shared Sub Inserer(ByVal table As String, ByVal colonnes As String, ByVal ParamArray valeurs() As Object)
        Dim noms As String() = colonnes.Split(","c)
        Dim parametres As New List(Of SqlParameter)
        For i As Integer = 0 To noms.Length - 1
            parametres.Add(New SqlParameter("@" & noms(i), valeurs(i)))
        Next
        Assert.Equal(1, BaseDeDonnees.ExecuterRequete("INSERT INTO " & table & " (" & colonnes & ") VALUES (@" & String.Join(", @", noms) & ")",
                                                      Acces_Donnees.ListeModule.ModuleTransmission.BDD, False, Nothing, True, -1, parametres))
    End Sub

    ''' <summary>A CFONB 160 record: blanks, with each text put at its 1-based column.</summary>
    Private Shared Function Enregistrement(ByVal ParamArray zones() As Object) As String
        Dim ligne As String = New String(" "c, 160)
        For i As Integer = 0 To zones.Length - 1 Step 2
            Mid(ligne, CInt(zones(i))) = CStr(zones(i + 1))
        Next
        Return ligne
    End Function

    ''' <summary>
    ''' /ope+ with a file no operation names: the remittance is read (CFONB 160 transfers of bank
    ''' 30004), its server and file format are found through BaseDeDonnees, and it is queued.
    ''' </summary>
    <Fact>
    Public Sub InsertionRelanceSansOperation_MetEnFileLaRemiseDApresSonContenu()
        Assert.True(General.OuvertureBases())
        Try
            Inserer("SERVEUR", "ID_SERVEUR,NOM_SERVEUR,CODE_BANQUE,TYPE_SERVEUR", 8, "BANQUE CONTENU", "30004", "EBICS")
            Inserer("SERV_EBICS", "ID_SERVEUR,URL,HOSTID,PAYS", 8, "https://127.0.0.1/ebics", "HOSTC", "FR")
            Inserer("CORRESPONDANCE_OPE", "ID_SERVEUR,TYPE_FLUX,FILE_FORMAT", 8, "VIREMENT", "pain.xxx.cfonb160")
            Dim remise As String = Path.Combine(mDossier, "REMISES", "virements.txt")
            File.WriteAllLines(remise, {Enregistrement(1, "0302", 26, "05034", 31, "SOCIETE EMETTRICE", 55, "REF0001", 81, "E", 87, "00011", 92, "12345678901", 150, "30004"),
                                        Enregistrement(1, "0602", 31, "BENEFICIAIRE", 87, "00012", 92, "98765432109", 103, "0000000000012345", 150, "30007")})

            Assert.Equal(1, Acces_Donnees.InsertionRelanceSansOperation(remise))

            Dim relance As Data.DataTable = BaseDeDonnees.RecupererDonneesBase("SELECT NOM_SERVEUR, NOM_OPERATION, TAILLE, ORDERTYPE FROM RELANCE WHERE IDEXE = @IDEXE",
                                                                          Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, False, Nothing, -1, {New SqlParameter("@IDEXE", General.gintIDEXE)}.ToList(), Nothing)
            Dim ligne As Data.DataRow = Assert.Single(relance.Rows.Cast(Of Data.DataRow)())
            Assert.Equal("BANQUE CONTENU", ligne("NOM_SERVEUR"))
            Assert.Equal("VIR 30004 pain.xxx.cfonb160", ligne("NOM_OPERATION"))
            Assert.Equal("160", ligne("TAILLE"))
            Assert.Equal("FUL", ligne("ORDERTYPE"))

            Dim contenu As New CLSContenuFichier(remise, False, True, False)
            Assert.Equal(123.45D, contenu.Montant_Global.Value)
            Assert.Equal("300040001112345678901", contenu.Compte_Emetteur.Numero_Compte)
        Finally
            General.FermetureBases()
        End Try
    End Sub

    ''' <summary>
    ''' Validating a flow (signature screen): its hash row in the suite's base is marked ACCEPTED
    ''' by the profile, and the action goes in the LOG table of the log base.
    ''' </summary>
    <Fact>
    Public Sub ValiderCeFlux_MarqueLeFluxAccepteEtLeTraceDansLaBaseDesLogs()
        Assert.True(General.OuvertureBases())
        General.OuvertureBasesSociete()
        General.OuvertureBasesLog()
        Try
            Dim flux As String = Path.Combine(mDossier, "REMISES", "flux-" & Guid.NewGuid().ToString("N") & ".xml")
            File.WriteAllText(flux, "<flux>" & flux & "</flux>")

            Crypto.ValiderCeFlux(flux)

            Dim empreinte As String = Convert.ToBase64String(TurboDLL.TSS.CalculHashFichierAValider(flux))
            Dim suivi As Data.DataRow = BaseDeDonnees.RecupererDonneesDataRow("SELECT ETAT, ACTEUR, NOM_FICHIER FROM SYNC_FILE_TSS WHERE HASH_B64 = @HASH_B64",
                                                                         AccesModules.ListeModule.ModuleTSS.BDD(), Nothing, False, -1, {New SqlParameter("@HASH_B64", empreinte)}.ToList(), Nothing)
            Assert.NotNull(suivi)
            Assert.Equal("ACCEPTED", suivi("ETAT"))
            Assert.Equal("_DEFAULT_ (Suite Entreprise)", suivi("ACTEUR"))
            Assert.Equal(Path.GetFileName(flux), suivi("NOM_FICHIER"))

            Dim journal As Data.DataTable = BaseDeDonnees.RecupererDonneesBase("SELECT MODULE, CODE_ACTION, VALEUR, UTILISATEUR FROM LOG WHERE ELEMENT = @ELEMENT",
                                                                          General.ListeBDD.LOG, False, Nothing, -1, {New SqlParameter("@ELEMENT", Path.GetFileName(flux))}.ToList(), Nothing)
            Dim action As Data.DataRow = Assert.Single(journal.Rows.Cast(Of Data.DataRow)())
            Assert.Equal("TSS", action("MODULE"))
            Assert.Equal(CInt(GestionLogs.CodeActionLog.Action_Visualisation), CInt(action("CODE_ACTION")))
            Assert.Equal(empreinte, action("VALEUR"))
            Assert.Equal("_DEFAULT_", action("UTILISATEUR"))
        Finally
            General.FermetureBases()
        End Try
    End Sub

    ''' <summary>
    ''' A query the base refuses gives what the callers test for (-1, Nothing), and the query is
    ''' found in the program's exception log.
    ''' </summary>
    <Fact>
    Public Sub RequeteRefusee_RendMoinsUnOuNothingEtVaAuJournal()
        Assert.True(General.OuvertureBases())
        Try
            Assert.Equal(-1, BaseDeDonnees.ExecuterRequete("UPDATE TABLE_ABSENTE SET A = 1", Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing))
            Assert.Null(BaseDeDonnees.RecupererDonneesBase("SELECT * FROM AUTRE_ABSENTE", Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing))

            Dim journal As String = File.ReadAllText(GestionLogs.CheminLogException())
            Assert.Contains("UPDATE TABLE_ABSENTE SET A = 1", journal)
            Assert.Contains("SELECT * FROM AUTRE_ABSENTE", journal)
        Finally
            General.FermetureBases()
        End Try
    End Sub

    ''' <summary>
    ''' RecupererDonneeChamp reads the field of the row its condition picks; TransformeCBool reads
    ''' the Access boolean the program tests (AUTH_SEV2.TRANSMISSION_AUTO).
    ''' </summary>
    <Fact>
    Public Sub RecupererDonneeChamp_LitLeChampDeLaLigneChoisie()
        Assert.True(General.OuvertureBases())
        General.OuvertureBasesSociete()
        Try
            Assert.False(TurboDLL.General.TransformeCBool(General.RecupererDonneeChamp(AccesModules.ListeModule.ModuleTSS.BDD(), "AUTH_SEV2", "TRANSMISSION_AUTO", "", "")))
            Inserer("RELANCE", "NOM_FICHIER,OK,IDEXE", "a.txt", "KO", General.gintIDEXE)
            Inserer("RELANCE", "NOM_FICHIER,OK,IDEXE", "b.txt", "OK", General.gintIDEXE)
            Assert.Equal("OK", General.RecupererDonneeChamp(Acces_Donnees.ListeModule.ModuleTransmission.BDD, "RELANCE", "RELANCE.OK",
                                                            "NOM_FICHIER = 'b.txt' AND IDEXE = " & General.gintIDEXE))
            BaseDeDonnees.ExecuterRequete("UPDATE AUTH_SEV2 SET TRANSMISSION_AUTO = -1", AccesModules.ListeModule.ModuleTSS.BDD())
            Assert.True(TurboDLL.General.TransformeCBool(General.RecupererDonneeChamp(AccesModules.ListeModule.ModuleTSS.BDD(), "AUTH_SEV2", "TRANSMISSION_AUTO", "", "")))
        Finally
            BaseDeDonnees.ExecuterRequete("UPDATE AUTH_SEV2 SET TRANSMISSION_AUTO = 0", AccesModules.ListeModule.ModuleTSS.BDD())
            General.FermetureBases()
        End Try
    End Sub

    ''' <summary>
    ''' The INI file the program names "\BPEuro.ini" is the run folder's bpeuro.ini: keys are found
    ''' whatever their case, a missing key gives its default, and EcrireINI adds a key to its section.
    ''' </summary>
    <Fact>
    Public Sub LireINI_LitLaCleSinonRendLeDefaut()
        Dim ini As New GestionDesFichiersIni.GestionFichierIni(mDossier.Replace("/", "\") & "\BPEuro.ini")
        Assert.Equal("False", ini.LireINI("TRANSMISSION", "controlebbanibanavantenvoi", "True"))
        Assert.Equal("0", ini.LireINI("Transmission", "ComportementControleBbanIban", 0))
        Assert.Equal("True", ini.LireINI("Absente", "AfficherDetailSelection", "True"))

        ini.EcrireINI("Transmission", "AfficherDetailSelection", False)
        Assert.Equal("False", New GestionDesFichiersIni.GestionFichierIni(Path.Combine(mDossier, "bpeuro.ini")).LireINI("transmission", "AfficherDetailSelection", "True"))
        Assert.Equal(1, File.ReadAllLines(Path.Combine(mDossier, "bpeuro.ini")).Count(Function(l) l.Trim().Equals("[Transmission]", StringComparison.OrdinalIgnoreCase)))
    End Sub

    ''' <summary>
    ''' After a send, bp_etew.ini decides what becomes of the file: BAK renames it .bak, and
    ''' DEPLACEMENT moves it to PATH_DEPLACEMENT.
    ''' </summary>
    <Fact>
    Public Sub TraitementFichierApresEnvoi_SuitLeParametrageDuBpEtew()
        Dim envoye As String = Path.Combine(mDossier, "REMISES", "envoye.txt")
        Dim archives As String = Path.Combine(mDossier, "archives")
        File.WriteAllText(envoye, "remise")
        General.IniFile = Path.Combine(mDossier, "bp_etew.ini")
        General.EcrireFichierINI(General.IniFile, "General", "Suppression_fichier", "BAK")
        General.EcrireFichierINI(General.IniFile, "DEPLACEMENT_FICHIER", "DEPLACEMENT", "TRUE")
        General.EcrireFichierINI(General.IniFile, "DEPLACEMENT_FICHIER", "PATH_DEPLACEMENT", archives)

        TurboDLL.General.TraitementFichierApresEnvoi(envoye)

        Assert.False(File.Exists(envoye))
        Assert.Equal("remise", File.ReadAllText(Path.Combine(archives, "envoye.txt.bak")))
    End Sub

    ''' <summary>
    ''' A SEPA transfer file (pain.001.001.03): type, total and accounts; a wrong IBAN or RIB key is
    ''' reported by the check crypto.vb runs before sending.
    ''' </summary>
    <Fact>
    Public Sub ContenuSepa_DonneLeTotalEtSignaleLesClesFausses()
        Dim fichier As String = Path.Combine(mDossier, "REMISES", "sct.xml")
        File.WriteAllText(fichier, "<?xml version=""1.0""?><Document xmlns=""urn:iso:std:iso:20022:tech:xsd:pain.001.001.03""><CstmrCdtTrfInitn>" &
            "<GrpHdr><MsgId>M</MsgId><CreDtTm>2024-03-05T10:00:00</CreDtTm><NbOfTxs>2</NbOfTxs><CtrlSum>30.50</CtrlSum><InitgPty><Nm>SOCIETE</Nm></InitgPty></GrpHdr>" &
            "<PmtInf><PmtInfId>P1</PmtInfId><ReqdExctnDt>2024-03-06</ReqdExctnDt><Dbtr><Nm>SOCIETE</Nm></Dbtr><DbtrAcct><Id><IBAN>FR7630006000011234567890189</IBAN></Id></DbtrAcct>" &
            "<CdtTrfTxInf><Amt><InstdAmt Ccy=""EUR"">10.25</InstdAmt></Amt><CdtrAcct><Id><IBAN>DE89370400440532013000</IBAN></Id></CdtrAcct></CdtTrfTxInf>" &
            "<CdtTrfTxInf><Amt><InstdAmt Ccy=""EUR"">20.25</InstdAmt></Amt><CdtrAcct><Id><IBAN>DE89370400440532013001</IBAN></Id></CdtrAcct></CdtTrfTxInf>" &
            "</PmtInf></CstmrCdtTrfInitn></Document>")

        Dim contenu As New CLSContenuFichier(fichier, True, True, True)
        Assert.Equal("SCT", contenu.Type_Fichier)
        Assert.Equal(TurboDLL.General.TypeFichier.SEPACREDIT_HT_V4, contenu.CodeOperation)
        Assert.Equal(30.5D, contenu.Montant_Global.Value)
        Dim remise As TurboDLL.Remise = Assert.Single(contenu.RemiseCollection)
        Assert.Equal("FR7630006000011234567890189", remise.Compte_Emetteur.Numero_Compte)
        Assert.Null(remise.Compte_Emetteur.ControleCoherenceBbanIban)
        Assert.Null(remise.Operations(0).Compte_Destinataire.ControleCoherenceBbanIban)
        Assert.NotNull(remise.Operations(1).Compte_Destinataire.ControleCoherenceBbanIban)
        Assert.NotNull(New CompteBancaire With {.Numero_Compte = "30006000011234567890188"}.ControleCoherenceBbanIban)
    End Sub

    ''' <summary>An EDIFACT transfer whose name holds an apostrophe behind the release character "?".</summary>
    <Fact>
    Public Sub ContenuEdifact_LitEnEntierUnNomAvecApostropheLiberee()
        Dim fichier As String = Path.Combine(mDossier, "REMISES", "paymul.txt")
        File.WriteAllText(fichier, "UNB+UNOC:3+EMETTEUR:14+BANQUE:14+240305:1000+REF1'UNH+1+PAYMUL:D:96A:UN'NAD+OY+++L?'ATELIER DU PONT'" &
            "LIN+1'RFF+AEK:REMISE1'FII+OR+30004000011234567890189'SEQ++1'MOA+9:30.50:EUR'UNT+7+1'UNZ+1+REF1'")
        Dim contenu As CLSContenuFichier = ContenuFichier.ExtractionDetailRemiseEdifact(fichier, False)
        Assert.Equal("L'ATELIER DU PONT", contenu.Societe_Nom)
        Assert.Equal("REMISE1", Assert.Single(contenu.RemiseCollection).Reference_Remise)
    End Sub

End Class
