Imports System.Text
Imports WindowsApplication1

Public Class OwnClassesTests

    <Fact>
    Public Sub ListeFichier_EcriteParLeSerialiseur_SeRelitAvecFichiersHashesEtSignatures()
        Dim liste As New Communication.Liste_Fichier
        liste.Add(New Communication.Fichier("C:\REMISES\VIR01.TXT"))
        Dim signe As New Communication.Fichier("C:\REMISES\PRL02.XML")
        signe.HashFichier = "PTo3Nyo8Pj4+PD4+PD4+PD4+PD4+PD4+PD4="
        signe.Signature = "c2lnbmF0dXJl"
        liste.Add(signe)
        Dim chemin As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & "_Files_To_Sign.XML")

        Classes_Teletransmission_EBICS.SerializeObjectToFileXML(chemin, liste, GetType(Communication.Liste_Fichier), True)
        Dim relue As Communication.Liste_Fichier = Classes_Teletransmission_EBICS.DeserializeXMLToObject(File.ReadAllText(chemin), GetType(Communication.Liste_Fichier))

        Assert.Equal(2, relue.Count)
        Dim fichiers As New List(Of Communication.Fichier)
        For Each fichier As Communication.Fichier In relue
            fichiers.Add(fichier)
        Next
        Assert.Equal({"C:\REMISES\VIR01.TXT", "C:\REMISES\PRL02.XML"}, fichiers.Select(Function(f) f.Value).ToArray())
        Assert.Null(fichiers(0).HashFichier)
        Assert.Equal(signe.HashFichier, fichiers(1).HashFichier)
        Assert.Equal(signe.Signature, fichiers(1).Signature)
    End Sub

    <Fact>
    Public Sub TripleDes_RendLeTexte_EtUneAutreCleNeLeRendPas()
        Dim signatures As String = "<UserSignatureData><OrderSignatureData>é</OrderSignatureData></UserSignatureData>"
        Dim sig As Byte() = Communication.TripleDesEncrypt(signatures)

        Assert.DoesNotContain("OrderSignatureData", Encoding.UTF8.GetString(sig))
        Assert.Equal(signatures, Communication.TripleDesDecrypt(sig))
        Dim avecAutreCle As String = Nothing
        Try
            avecAutreCle = Communication.TripleDesDecrypt(sig, "UNE AUTRE CLE")
        Catch ex As Security.Cryptography.CryptographicException
        End Try
        Assert.NotEqual(signatures, avecAutreCle)
    End Sub

    ''' <summary>A download of the given format, to be written in a new temporary file.</summary>
    Private Shared Function Telechargement(ByVal FileFormat As String) As Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS
        Dim dossier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        ' The order id the transfer object draws is read from the settings, as Main names them.
        If General.IniFile Is Nothing Then General.IniFile = Path.Combine(dossier, "bp_etew.ini")
        Return New Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS With {.FileFormat = FileFormat, .NomFichier = Path.Combine(dossier, "RELEVE.TXT")}
    End Function

    <Fact>
    Public Sub ControleEtDecoupageCFONB_EnMemoire_DecoupeCommeDepuisUnFichier()
        Dim enregistrements As String() = {"01" & New String("1"c, 118), "04" & New String("4"c, 118), "07" & New String("7"c, 118)}
        Dim donnees As Byte() = Encoding.ASCII.GetBytes(String.Concat(enregistrements))

        Dim enMemoire = Telechargement("camt.xxx.cfonb120.stm")
        Assert.Equal(0, Classes_Teletransmission_EBICS.Controle_et_Decoupage_CFONB(enMemoire, donnees))
        Dim depuisFichier = Telechargement("camt.xxx.cfonb120.stm")
        File.WriteAllBytes(depuisFichier.NomFichier, donnees)
        Assert.Equal(0, Classes_Teletransmission_EBICS.Controle_et_Decoupage_CFONB_BigFile(depuisFichier))

        Assert.Equal(enregistrements, File.ReadAllLines(enMemoire.NomFichier))
        Assert.Equal(File.ReadAllLines(depuisFichier.NomFichier), File.ReadAllLines(enMemoire.NomFichier))
    End Sub

    ''' <summary>A CFONB format without its record length is refused: the file stays as received.</summary>
    <Fact>
    Public Sub ControleEtDecoupageCFONB_SansTailleEnregistrement_LaisseLeFichierCommeDepuisUnFichier()
        Dim donnees As Byte() = Encoding.ASCII.GetBytes("01" & New String("1"c, 238))

        Dim enMemoire = Telechargement("camt.xxx.cfonb.stm")
        Classes_Teletransmission_EBICS.Controle_et_Decoupage_CFONB(enMemoire, donnees)
        Dim depuisFichier = Telechargement("camt.xxx.cfonb.stm")
        File.WriteAllBytes(depuisFichier.NomFichier, donnees)
        Classes_Teletransmission_EBICS.Controle_et_Decoupage_CFONB_BigFile(depuisFichier)

        Assert.Equal(donnees, File.ReadAllBytes(enMemoire.NomFichier))
        Assert.Equal(File.ReadAllBytes(depuisFichier.NomFichier), File.ReadAllBytes(enMemoire.NomFichier))
    End Sub

End Class

Public Class OwnClassesDroitsTests
    Implements IClassFixture(Of DossierExecution)

    Public Sub New(ByVal dossier As DossierExecution)
    End Sub

    <Fact>
    Public Sub VerificationDroitsT_RepondDesDroitsDuProfilEnBase()
        Assert.True(General.OuvertureBases())
        Try
            For Each profil As Object() In {New Object() {"EMETTEUR", 1, 1}, New Object() {"SIGNATAIRE", 1, 0}}
                Dim commande As Object = TurboDLL.BaseDeDonnees.objConnTRANS.CreateCommand()
                commande.CommandText = "INSERT INTO SIGN_PROFIL (PROFIL_SE, DROITS_S, DROITS_T) VALUES (?, ?, ?)"
                For Each valeur As Object In profil
                    commande.Parameters.AddWithValue("?", valeur)
                Next
                commande.ExecuteNonQuery()
            Next

            Assert.True(Communication.Verification_Droits_T("EMETTEUR"))
            Assert.False(Communication.Verification_Droits_T("SIGNATAIRE"))
            Assert.False(Communication.Verification_Droits_T("INCONNU"))
        Finally
            General.FermetureBases()
        End Try
    End Sub

End Class
