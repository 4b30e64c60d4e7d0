Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.Linq

''' <summary>
''' A run folder laid out by runfolder/layout.sh beside the built program, opened as Main opens it
''' for /sign, with a PKCS#12 signing certificate made by the program for the _DEFAULT_ profile and
''' CFONB transfer files of 1 500, 30 000 and 90 000 EUR drawn on bank 99916. Bank 99917 signs
''' with the certificate of a SoftHSM2 token made by tests/servers/softhsm-token.sh (PIN 1234).
''' </summary>
Public Class DossierSignature
    Public Const MotDePasse As String = "secret"
    Public ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "signature-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Certificat As X509Certificate2
    Public ReadOnly CertificatJeton As X509Certificate2
    Public ReadOnly ConfigurationJeton As String

    Public Sub New()
        Dim racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh"))
            racine = racine.Parent
        End While
        Using layout = Process.Start(New ProcessStartInfo("sh", """" & Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "layout.sh") & """ """ & Dossier & """ """ & AppDomain.CurrentDomain.BaseDirectory & """") With {.UseShellExecute = False})
            Assert.True(layout.WaitForExit(120000))
            Assert.Equal(0, layout.ExitCode)
        End Using
        General.GMode_automatique = True
        General.IniFile = Path.Combine(Dossier, "bp_etew.ini")
        General.GConfigXMLSe.FichierConfig = Path.Combine(Dossier, "Config.XML")
        Assert.True(General.GConfigXMLSe.Deserialize(Nothing, True))
        General.GProfil = "_DEFAULT_"
        General.GstrCheminAccesBases = General.RecupererCheminDonneesProfil(General.GProfil)
        General.Initialisation("/sign")
        Assert.True(General.OuvertureBases() AndAlso General.OuvertureBasesLog() AndAlso General.OuvertureBasesSociete())

        Dim p12 As String = Path.Combine(Dossier, "key", "DEFAULT_SIGN.p12")
        Assert.Equal(0, New ClsZALDALIX().ZaldaLix_Generate_Certificate("_DEFAULT_", p12, "", "", MotDePasse))
        Certificat = New X509Certificate2(p12, MotDePasse)
        Serveur(916, "PKCS12;" & p12, Certificat)

        Dim jeton As String = Path.Combine(Dossier, "jeton")
        Using creation = Process.Start(New ProcessStartInfo("sh", """" & Path.Combine(racine.FullName, "tests", "servers", "softhsm-token.sh") & """ """ & jeton & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim sortie As Threading.Tasks.Task(Of String) = creation.StandardOutput.ReadToEndAsync()
            Assert.True(creation.WaitForExit(120000))
            Assert.Equal(0, creation.ExitCode)
        End Using
        ConfigurationJeton = Path.Combine(jeton, "softhsm2.conf")
        CertificatJeton = New X509Certificate2(Path.Combine(jeton, "cert.der"))
        Serveur(917, "PKCS11;PEM=" & Convert.ToBase64String(CertificatJeton.RawData), CertificatJeton)

        Directory.CreateDirectory(Path.Combine(Dossier, "REMISES"))
        For Each montant As Integer In {1500, 30000, 90000}
            EcrireVirement(Path.Combine(Dossier, "REMISES", "VIR" & montant & ".txt"), montant * 100L, "99916")
        Next
        EcrireVirement(Path.Combine(Dossier, "REMISES", "JETON.txt"), 150000, "99917")
    End Sub

    ''' <summary>Server ID_SERVEUR of bank code 99&lt;id&gt;, where the _DEFAULT_ profile signs with that certificate.</summary>
    Private Shared Sub Serveur(ByVal id As Integer, ByVal configuration As String, ByVal certificat As X509Certificate2)
        Executer("INSERT INTO SERVEUR (ID_SERVEUR, NOM_SERVEUR, CODE_BANQUE, TYPE_SERVEUR) VALUES (@ID, @NOM, @CODE, @TYPE)", New SqlParameter("@ID", id), New SqlParameter("@NOM", "BANQUE SIGNATURE"), New SqlParameter("@CODE", "99" & id), New SqlParameter("@TYPE", "EBICS"))
        Executer("INSERT INTO SERV_EBICS (ID_SERVEUR, URL, HOSTID, PAYS) VALUES (@ID, @URL, @HOSTID, @PAYS)", New SqlParameter("@ID", id), New SqlParameter("@URL", "http://127.0.0.1/ebics"), New SqlParameter("@HOSTID", "HOSTSIGN"), New SqlParameter("@PAYS", "FR"))
        Executer("INSERT INTO SERV_EBICS_PROFIL (ID_PROFIL, ID_SERVEUR, NOM_PROFIL_SE, USERID, PARTNERID, CERT_SIGN_CONFIG, CERT_SIGN_X509) VALUES (@ID, @ID2, @PROFIL, @USERID, @PARTNERID, @CONFIG, @X509)",
                 New SqlParameter("@ID", id), New SqlParameter("@ID2", id), New SqlParameter("@PROFIL", "_DEFAULT_"), New SqlParameter("@USERID", "USERSIGN"), New SqlParameter("@PARTNERID", "PARTSIGN"), New SqlParameter("@CONFIG", configuration), New SqlParameter("@X509", Convert.ToBase64String(certificat.RawData)))
    End Sub

    ''' <summary>One row written through the program's own access to the transmission base.</summary>
    Public Shared Sub Executer(ByVal sql As String, ByVal ParamArray parametres() As SqlParameter)
        Assert.Equal(1, TurboDLL.BaseDeDonnees.ExecuterRequete(sql, Acces_Donnees.ListeModule.ModuleTransmission.BDD(), False, Nothing, True, -1, parametres.ToList()))
    End Sub

    ''' <summary>A CFONB 160 transfer file: header (03), one transfer (06) and total (08).</summary>
    Private Shared Sub EcrireVirement(ByVal chemin As String, ByVal centimes As Long, ByVal banque As String)
        Dim montant As String = centimes.ToString().PadLeft(16, "0"c)
        Dim lignes = {"0302" & Space(8) & "123456" & Space(7) & "01125" & "SOCIETE SIGNATURE".PadRight(24) & "REF0001" & Space(19) & "E" & Space(5) & "00011" & "00012345678" & Space(47) & banque & Space(6),
                      "0602" & Space(8) & "123456" & "REFOPE000001" & "FOURNISSEUR".PadRight(24) & Space(32) & "00022" & "00087654321" & montant & "FACTURE".PadRight(31) & "30002" & Space(6),
                      "0802" & Space(8) & "123456" & Space(84) & montant & Space(42)}
        File.WriteAllText(chemin, String.Join(vbCrLf, lignes) & vbCrLf)
    End Sub
End Class

''' <summary>
''' /sign from the program's start (a process on the test's display, driven with xdotool), with a
''' PKCS#12 file or a token, and the refusals FormSignature makes before any signature.
''' </summary>
Public Class SigningTests
    Implements IClassFixture(Of DossierSignature)

    Private ReadOnly mDossier As DossierSignature

    Public Sub New(ByVal dossier As DossierSignature)
        mDossier = dossier
    End Sub

    Private Function Remise(ByVal montant As Integer) As String
        Return Path.Combine(mDossier.Dossier, "REMISES", "VIR" & montant & ".txt")
    End Function

    Private Function Lancer(ByVal ParamArray arguments() As String) As Process
        Dim info As New ProcessStartInfo("mono", "WindowsApplication1.exe " & String.Join(" ", arguments)) With {.WorkingDirectory = mDossier.Dossier, .UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("SOFTHSM2_CONF") = mDossier.ConfigurationJeton
        Return Process.Start(info)
    End Function

    Private Shared Sub Arreter(ByVal programme As Process)
        If Not programme.HasExited Then programme.Kill()
        programme.WaitForExit(10000)
    End Sub

    Private Shared Function XDoTool(ByVal arguments As String) As String
        Using outil = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim sortie As Threading.Tasks.Task(Of String) = outil.StandardOutput.ReadToEndAsync()
            If Not outil.WaitForExit(10000) Then outil.Kill()
            Return sortie.Result.Trim()
        End Using
    End Function

    ''' <summary>
    ''' Waits up to 60 s for a shown window (a form, or a control by its text) whose name matches
    ''' the pattern. Accented letters are left out: xdotool matches the name's bytes.
    ''' </summary>
    Private Shared Function Attendre(ByVal motif As String) As String
        Dim limite As Date = Date.Now.AddSeconds(60)
        Do
            Dim fenetres As String = XDoTool("search --onlyvisible --name """ & motif & """")
            If fenetres <> "" Then
                Threading.Thread.Sleep(500)
                Return fenetres.Split(ControlChars.Lf).Last()
            End If
            Assert.True(Date.Now < limite, "Fenêtre attendue : " & motif)
            Threading.Thread.Sleep(300)
        Loop
    End Function

    Private Shared Sub Cliquer(ByVal motif As String)
        XDoTool("mousemove --window " & Attendre(motif) & " 5 5 click 1")
    End Sub

    ''' <summary>Types the password into the signing-password dialog and confirms it.</summary>
    Private Shared Sub SaisirMotDePasse(ByVal motDePasse As String)
        Attendre("^Mot de passe requis$")
        XDoTool("type " & motDePasse)
        XDoTool("key Return")
    End Sub

    ''' <summary>The signature in the .sig file is A005 and verifies with the certificate over the file's bytes less CR, LF and EOF.</summary>
    Private Shared Sub VerifierSignature(ByVal fichier As String, ByVal certificat As X509Certificate2)
        Dim sig As XDocument = XDocument.Parse(Communication.TripleDesDecrypt(File.ReadAllBytes(fichier & ".sig")))
        Dim donnees = sig.Descendants().Single(Function(e) e.Name.LocalName = "OrderSignatureData")
        Assert.Equal("A005", donnees.Elements().Single(Function(e) e.Name.LocalName = "SignatureVersion").Value)
        Dim signature As Byte() = Convert.FromBase64String(donnees.Elements().Single(Function(e) e.Name.LocalName = "SignatureValue").Value)
        Dim filtre As Byte() = File.ReadAllBytes(fichier).Where(Function(b) b <> 13 AndAlso b <> 10 AndAlso b <> 26).ToArray()
        Assert.True(CType(certificat.PublicKey.Key, RSA).VerifyData(filtre, signature, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1))
    End Sub

    <Fact>
    Public Sub Sign_SignsTheFileWithTheProfileCertificate()
        Dim fichier As String = Remise(1500)
        Dim programme As Process = Lancer("/sign", "/pathfichier=" & fichier, "/profils+_DEFAULT_")
        Try
            Cliquer("^Confirmer la signature$")
            SaisirMotDePasse(DossierSignature.MotDePasse)
            ' The file may be sent at once: this test declines.
            Attendre("ration de signature du fichier$")
            Cliquer("^No$")
            Assert.True(programme.WaitForExit(30000))
        Finally
            Arreter(programme)
        End Try
        VerifierSignature(fichier, mDossier.Certificat)
        ' The signing is logged with the whole .sig file as its value.
        Dim journal As Data.DataRow = TurboDLL.BaseDeDonnees.RecupererDonneesDataRow("SELECT VALEUR FROM LOG WHERE ELEMENT = @ELEMENT AND CODE_ACTION = @CODE_ACTION", General.ListeBDD.LOG, Nothing, False, -1,
                                                                                 New List(Of SqlParameter) From {New SqlParameter("@ELEMENT", fichier), New SqlParameter("@CODE_ACTION", CInt(TurboDLL.GestionLogs.CodeActionLog.SignatureDeFichier))})
        Assert.Equal(Convert.ToBase64String(File.ReadAllBytes(fichier & ".sig")), journal("VALEUR"))
    End Sub

    <Fact>
    Public Sub Sign_SignsWithTheTokenCertificate()
        Dim fichier As String = Path.Combine(mDossier.Dossier, "REMISES", "JETON.txt")
        Dim programme As Process = Lancer("/sign", "/pathfichier=" & fichier, "/profils+_DEFAULT_")
        Try
            Cliquer("^Confirmer la signature$")
            SaisirMotDePasse("1234")
            Attendre("ration de signature du fichier$")
            Cliquer("^No$")
            Assert.True(programme.WaitForExit(30000))
        Finally
            Arreter(programme)
        End Try
        VerifierSignature(fichier, mDossier.CertificatJeton)
    End Sub

    <Fact>
    Public Sub Sign_WrongPasswordIsRefusedAndWritesNoSignature()
        Dim fichier As String = Remise(30000)
        Dim programme As Process = Lancer("/sign", "/pathfichier=" & fichier, "/profils+_DEFAULT_")
        Try
            Cliquer("^Confirmer la signature$")
            SaisirMotDePasse("faux")
            Attendre("ration de signature annul")
            Assert.False(File.Exists(fichier & ".sig"))
        Finally
            Arreter(programme)
        End Try
    End Sub

    ''' <summary>
    ''' Only a profile with DROITS_S = 1 signs, only a total within one of its two limits, and only
    ''' in the basket of the signing service unless it is a super-signatory; each refusal is
    ''' written in the dialog and leaves OK disabled.
    ''' </summary>
    <Fact>
    Public Sub FormSignature_RefusesWithoutRightOverBothLimitsOrOutsideTheBasket()
        Using sansDroit As New FormSignature(Remise(1500), "SAISIE")
            Assert.False(sansDroit.BtnOK.Enabled)
            Assert.Contains("n'est pas habilité à signer des remises", sansDroit.LblMessage.Text)
        End Using
        Using tropGros As New FormSignature(Remise(90000), "_DEFAULT_")
            Assert.False(tropGros.BtnOK.Enabled)
            Assert.Contains("n'est pas autorisé à signer des remises d'un montant total de 90000", tropGros.LblMessage.Text)
        End Using
        ' Over the single limit but within the double one: the certificate is shown and OK stays enabled.
        Using double_ As New FormSignature(Remise(30000), "_DEFAULT_")
            Assert.True(double_.BtnOK.Enabled)
            Assert.Contains("Certificat : _DEFAULT_", double_.LblMessage.Text)
        End Using
        DossierSignature.Executer("INSERT INTO SIGN_PROFIL (PROFIL_SE, DROITS_S, DROITS_T, MONTANT_SIMPLE_SIGNATURE, MONTANT_DOUBLE_SIGNATURE) VALUES (@PROFIL_SE, @DROITS_S, @DROITS_T, @SIMPLE, @DOUBLE)",
                                  New SqlParameter("@PROFIL_SE", "HORS_PANIER"), New SqlParameter("@DROITS_S", 1), New SqlParameter("@DROITS_T", CObj(0)), New SqlParameter("@SIMPLE", 10000), New SqlParameter("@DOUBLE", 50000))
        Using horsPanier As New FormSignature(Remise(1500), "HORS_PANIER")
            Assert.False(horsPanier.BtnOK.Enabled)
            Assert.Contains("n'est pas habilité à signer les remises de type VIR", horsPanier.LblMessage.Text)
        End Using
        DossierSignature.Executer("INSERT INTO SIGN_SUPER_SIGNATAIRE (ID_SERVICE, PROFIL_SE) VALUES (@ID_SERVICE, @PROFIL_SE)", New SqlParameter("@ID_SERVICE", 1), New SqlParameter("@PROFIL_SE", "HORS_PANIER"))
        Using superSignataire As New FormSignature(Remise(1500), "HORS_PANIER")
            Assert.True(superSignataire.blnSuperSignataire)
            Assert.Contains("paramétrage de vos certificats pour ce compte n'a pas été trouvé", superSignataire.LblMessage.Text)
        End Using
    End Sub
End Class

''' <summary>
''' /sign then the offer to send the file at once (a nested /ope+), and /msign then the sending of
''' the signed files (a nested /MOPE+), on the EBICS 2.4 bank stand-in's run folder: the bank keeps
''' a file only when its attached signature verifies with the subscriber's A005 key.
''' </summary>
Public Class SigningThenSendingTests
    Implements IClassFixture(Of BanqueEbics24)

    Private ReadOnly B As BanqueEbics24

    Public Sub New(ByVal banque As BanqueEbics24)
        B = banque
    End Sub

    <Fact>
    Public Sub Sign_ThenSendNow_TheBankAcceptsTheAttachedSignature()
        File.Delete(B.Remise & ".sig")
        Dim avant As Integer = B.Recues().Length
        Assert.True(B.Lancer({"/sign", "/pathfichier=" & B.Remise, "/profils+_DEFAULT_"},
                             "^Confirmer la signature$", CType(Sub(w) B.Cliquer("Confirmer la signature"), Action(Of String)),
                             "^Mot de passe requis$", "secret1",
                             "ration de signature du fichier$", CType(Sub(w) B.Cliquer("Yes"), Action(Of String)),
                             "sultat de la communication", CType(Sub(w) B.Cliquer("Quitter"), Action(Of String))))
        Assert.Equal(avant + 1, B.Recues().Length)
        Assert.All(B.Recues(), Sub(f) Assert.Equal(File.ReadAllBytes(B.Remise), File.ReadAllBytes(f)))
        Assert.Contains("<OrderAttribute>OZHNN</OrderAttribute>", File.ReadAllText(Directory.GetFiles(Path.Combine(B.Dossier, "log"), "log_ebics_*").Single()))
    End Sub

    <Fact>
    Public Sub MSign_ThenSend_BothFilesReachTheBankThroughMOPE()
        Dim seconde As String = Path.Combine(B.Dossier, "REMISES", "VIR2.txt")
        File.Copy(B.Remise, seconde, True)
        B.Executer("INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", 16, 1, "ENVOI SIGNE", seconde, "EBICS", "A", "non", "0")
        B.Executer("INSERT INTO OPE_EBICS (ID_OPERATION, ORDER_TYPE, [_PARAMETERS], FILE_FORMAT) VALUES (?, ?, ?, ?)", 16, "FUL", "", "pain.xxx.cfonb160.dco")
        File.Delete(B.Remise & ".sig")
        File.WriteAllText(Path.Combine(B.Dossier, "log", "Files_To_Sign.XML"), New XElement("Liste_Fichier", New XElement("Fichier", B.Remise), New XElement("Fichier", seconde)).ToString())
        Dim avant As Integer = B.Recues().Length
        Assert.True(B.Lancer({"/msign", "/profils+_DEFAULT_"},
                             "^Valider$", CType(Sub(w) B.Cliquer("Valider"), Action(Of String)),
                             "^Confirmer la signature$", CType(Sub(w) B.Cliquer("Confirmer la signature"), Action(Of String)),
                             "^Mot de passe requis$", "secret1",
                             "ration de signature du fichier$", "",
                             "ration de signature des fichiers$", CType(Sub(w) B.Cliquer("Yes"), Action(Of String)),
                             "sultat de la communication", CType(Sub(w) B.Cliquer("Quitter"), Action(Of String))))
        Assert.Equal(avant + 2, B.Recues().Length)
    End Sub

    ''' <summary>
    ''' A file of 27 500 EUR, above the single-signature limit (10 000) of _DEFAULT_: signed by it
    ''' alone it is not offered for sending; signed then by a second profile with its own subscriber
    ''' and certificate, it is, and the bank keeps it once both signatures verify.
    ''' </summary>
    <Fact>
    Public Sub Sign_AboveTheSingleLimit_IsOfferedForSendingOnlyOnceAnotherSignerHasSigned()
        Dim config As String = Path.Combine(B.Dossier, "Config.XML")
        Dim profils As XDocument = XDocument.Load(config)
        Dim second As New XElement(profils.Root.Element("PROFILS"))
        second.Element("NOM").Value = "SECOND"
        profils.Root.Add(second)
        profils.Save(config)
        B.Executer("INSERT INTO SIGN_PROFIL (PROFIL_SE, DROITS_S, DROITS_T, MONTANT_SIMPLE_SIGNATURE, MONTANT_DOUBLE_SIGNATURE) VALUES (?, ?, ?, ?, ?)", "SECOND", 1, 1, 10000, 50000)
        B.Executer("INSERT INTO SIGN_PANIER (ID_SERVICE, PROFIL_SE) VALUES (?, ?)", 1, "SECOND")
        Dim cle = Function(nom As String) "PKCS12;" & Path.Combine(B.Dossier, "key", nom & "_second.p12")
        B.Executer("INSERT INTO SERV_EBICS_PROFIL (ID_PROFIL, ID_SERVEUR, NOM_PROFIL_SE, USERID, PARTNERID, CERT_AUTH_CONFIG, CERT_ENCR_CONFIG, CERT_SIGN_CONFIG) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                   2, 1, "SECOND", "USER2", "PARTNER1", cle("auth"), cle("encr"), cle("sign"))
        Assert.True(B.Lancer({B.EBI("INITIALISATION").Replace("_DEFAULT_", "SECOND")}, "ration des certificats", CType(AddressOf B.RemplirGeneration, Action(Of String)), "des certiticats", "", "Confirmation de r", ""))
        B.Executer("UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = ? WHERE ID_PROFIL = ?", "secret1", 2)

        Dim remise As String = Path.Combine(B.Dossier, "REMISES", "VIR27500.txt")
        File.WriteAllText(remise, File.ReadAllText(B.Remise, BanqueEbics24.Latin1).Replace("0000000000012345", "0000000002750000"), BanqueEbics24.Latin1)
        B.Executer("INSERT INTO OPERATION (ID_OPERATION, ID_SERVEUR, NOM_OPERATION, NOM_FICHIER, TYPE_SERVEUR, SENS_TRANSFERT, PLAGE_HORAIRE, SEQUENCE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", 17, 1, "ENVOI DOUBLE SIGNATURE", remise, "EBICS", "A", "non", "0")
        ' Its own file format, so that the bank keeps it apart from the other tests' files.
        B.Executer("INSERT INTO OPE_EBICS (ID_OPERATION, ORDER_TYPE, [_PARAMETERS], FILE_FORMAT) VALUES (?, ?, ?, ?)", 17, "FUL", "", "pain.001.001.03")
        Dim recues As String = Path.Combine(B.DossierBanque, "inbox", "pain.001.001.03")
        ' Signed once: the end of signing is a plain message, which Return closes (on the offer to
        ' send, Return would answer Yes).
        Assert.True(B.Lancer({"/sign", "/pathfichier=" & remise, "/profils+_DEFAULT_"},
                             "^Confirmer la signature$", CType(Sub(w) B.Cliquer("Confirmer la signature"), Action(Of String)),
                             "^Mot de passe requis$", "secret1",
                             "ration de signature du fichier$", "",
                             "sultat de la communication", CType(Sub(w) B.Cliquer("Quitter"), Action(Of String))))
        Assert.False(Directory.Exists(recues))
        Assert.True(B.Lancer({"/sign", "/pathfichier=" & remise, "/profils+SECOND"},
                             "^Confirmer la signature$", CType(Sub(w) B.Cliquer("Confirmer la signature"), Action(Of String)),
                             "^Mot de passe requis$", "secret1",
                             "ration de signature du fichier$", CType(Sub(w) B.Cliquer("Yes"), Action(Of String)),
                             "sultat de la communication", CType(Sub(w) B.Cliquer("Quitter"), Action(Of String))))
        Dim recue As String = Assert.Single(Directory.GetFiles(recues))
        Assert.Contains("_PARTNER1_USER2_", recue)
        Assert.Equal(File.ReadAllBytes(remise), File.ReadAllBytes(recue))
        ' The signatures attached to the order, which the bank verified, are those of both subscribers.
        Assert.Equal({"USER1", "USER2"}, XDocument.Parse(Communication.TripleDesDecrypt(File.ReadAllBytes(remise & ".sig"))).Descendants().Where(Function(e) e.Name.LocalName = "UserID").Select(Function(e) e.Value))
    End Sub
End Class
