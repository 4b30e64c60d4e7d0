Imports System.Text
Imports WindowsApplication1

Public Class DecoupageCfonbTests

    ''' <summary>A download of the given format, to be written in a new temporary file.</summary>
    Private Shared Function Telechargement(ByVal FileFormat As String) As Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS
        Dim dossier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        ' The order id the transfer object draws is read from the settings, as Main names them.
        If General.IniFile Is Nothing Then General.IniFile = Path.Combine(dossier, "bp_etew.ini")
        ' Each call gets its own folder, so the two downloads compared in a test write to separate
        ' RELEVE.TXT files.
        Return New Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS With {.FileFormat = FileFormat, .NomFichier = Path.Combine(dossier, "RELEVE.TXT")}
    End Function

    <Fact>
    Public Sub ControleEtDecoupageCFONB_EnMemoire_DecoupeCommeDepuisUnFichier()
        ' Three 120-character records starting with 01, 04 and 07 are joined with no line breaks,
        ' 360 bytes in all. The format name's cfonb120 gives the record length to cut on.
        Dim enregistrements As String() = {"01" & New String("1"c, 118), "04" & New String("4"c, 118), "07" & New String("7"c, 118)}
        Dim donnees As Byte() = Encoding.ASCII.GetBytes(String.Concat(enregistrements))

        Dim enMemoire = Telechargement("camt.xxx.cfonb120.stm")
        ' The in-memory path and the file path must both answer 0 on the same bytes.
        Assert.Equal(0, Classes_Teletransmission_EBICS.Controle_et_Decoupage_CFONB(enMemoire, donnees))
        Dim depuisFichier = Telechargement("camt.xxx.cfonb120.stm")
        File.WriteAllBytes(depuisFichier.NomFichier, donnees)
        Assert.Equal(0, Classes_Teletransmission_EBICS.Controle_et_Decoupage_CFONB_BigFile(depuisFichier))

        ' Cutting every 120 characters gives back the three records, one per line.
        Assert.Equal(enregistrements, File.ReadAllLines(enMemoire.NomFichier))
        Assert.Equal(File.ReadAllLines(depuisFichier.NomFichier), File.ReadAllLines(enMemoire.NomFichier))
    End Sub

    ''' <summary>A CFONB format without its record length is refused: the file stays as received.</summary>
    <Fact>
    Public Sub ControleEtDecoupageCFONB_SansTailleEnregistrement_LaisseLeFichierCommeDepuisUnFichier()
        ' The format cfonb names no record length, so the 240 bytes have no size to be cut on.
        Dim donnees As Byte() = Encoding.ASCII.GetBytes("01" & New String("1"c, 238))

        Dim enMemoire = Telechargement("camt.xxx.cfonb.stm")
        ' Only the written file is checked here, so the answers of both calls are not asserted.
        Classes_Teletransmission_EBICS.Controle_et_Decoupage_CFONB(enMemoire, donnees)
        Dim depuisFichier = Telechargement("camt.xxx.cfonb.stm")
        File.WriteAllBytes(depuisFichier.NomFichier, donnees)
        Classes_Teletransmission_EBICS.Controle_et_Decoupage_CFONB_BigFile(depuisFichier)

        ' The file must hold exactly the bytes received, with no line breaks added.
        Assert.Equal(donnees, File.ReadAllBytes(enMemoire.NomFichier))
        Assert.Equal(File.ReadAllBytes(depuisFichier.NomFichier), File.ReadAllBytes(enMemoire.NomFichier))
    End Sub

End Class

Public Class DroitsProfilTests
    Implements IClassFixture(Of DossierExecution)

    ''' <summary>
    ''' The fixture is taken only so that the run folder and its Config.XML are in place before the
    ''' bases are opened. Its value is not kept.
    ''' </summary>
    Public Sub New(ByVal dossier As DossierExecution)
    End Sub

    <Fact>
    Public Sub VerificationDroitsT_RepondDesDroitsDuProfilEnBase()
        Assert.True(General.OuvertureBases())
        Try
            ' Each row gives the profile name, DROITS_S and DROITS_T. EMETTEUR has DROITS_T 1 and
            ' SIGNATAIRE has DROITS_T 0, with DROITS_S 1 for both.
            For Each profil As Object() In {New Object() {"EMETTEUR", 1, 1}, New Object() {"SIGNATAIRE", 1, 0}}
                Dim commande As Object = TurboDLL.BaseDeDonnees.objConnTRANS.CreateCommand()
                commande.CommandText = "INSERT INTO SIGN_PROFIL (PROFIL_SE, DROITS_S, DROITS_T) VALUES (?, ?, ?)"
                For Each valeur As Object In profil
                    commande.Parameters.AddWithValue("?", valeur)
                Next
                commande.ExecuteNonQuery()
            Next

            ' The answer is True only for the profile whose DROITS_T is 1. A profile missing from
            ' the table answers False rather than failing.
            Assert.True(Communication.Verification_Droits_T("EMETTEUR"))
            Assert.False(Communication.Verification_Droits_T("SIGNATAIRE"))
            Assert.False(Communication.Verification_Droits_T("INCONNU"))
        Finally
            General.FermetureBases()
        End Try
    End Sub

End Class
