Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports TurboDLL

Partial Module Classes_Teletransmission_EBICS

    Partial Public Class CLSEBICSBank
        ''' <summary>
        ''' A bank known only by its host and address, filled in by the caller (HPB before a
        ''' download whose bank keys are missing).
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Form of Controle_et_Decoupage_CFONB_BigFile for a download held in memory: the data is
    ''' written to NomFichier, then checked and cut into records as a downloaded big file is.
    ''' </summary>
    Public Function Controle_et_Decoupage_CFONB(ByRef MyCSLTeletransmission As CLSTeletransmissionEBICS, ByVal Donnees As Byte()) As Integer
        File.WriteAllBytes(MyCSLTeletransmission.NomFichier, Donnees)
        Return Controle_et_Decoupage_CFONB_BigFile(MyCSLTeletransmission)
    End Function

    ''' <summary>
    ''' After an FDL, removes the date range ("DATE DE DEBUT", "DATE DE FIN") from the parameters
    ''' stored for the operation, so that the next download does not ask for the same range.
    ''' </summary>
    Public Sub PurgerParametrePlageDate(ByVal Operation As Communication.TOperation)
        Dim lstParam As New List(Of System.Data.SqlClient.SqlParameter)
        lstParam.Add(New System.Data.SqlClient.SqlParameter("@ID_OPERATION", Operation.IdOperation))
        Dim DtOpeEbics As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase("SELECT [_PARAMETERS] FROM OPE_EBICS WHERE ID_OPERATION = @ID_OPERATION", Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, lstParam)
        If DtOpeEbics Is Nothing OrElse DtOpeEbics.Rows.Count = 0 OrElse IsDBNull(DtOpeEbics.Rows(0).Item(0)) Then Exit Sub

        Dim Parametres As String = CStr(DtOpeEbics.Rows(0).Item(0))
        Dim Restants As String = ""
        For Each ParametreTexte As String In Split(Parametres, "#")
            If ParametreTexte = "" Then Continue For
            Dim Nom As String = Split(ParametreTexte, ";")(0)
            If Nom = "DATE DE DEBUT" OrElse Nom = "DATE DE FIN" Then Continue For
            Restants &= ParametreTexte & "#"
        Next
        If Restants = Parametres Then Exit Sub

        lstParam = New List(Of System.Data.SqlClient.SqlParameter)
        lstParam.Add(New System.Data.SqlClient.SqlParameter("@PARAMETERS", Restants))
        lstParam.Add(New System.Data.SqlClient.SqlParameter("@ID_OPERATION", Operation.IdOperation))
        TurboDLL.BaseDeDonnees.ExecuterRequete("UPDATE OPE_EBICS SET [_PARAMETERS] = @PARAMETERS WHERE ID_OPERATION = @ID_OPERATION", Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, lstParam)
    End Sub

    ''' <summary>
    ''' Lists the certificates of the PKCS#11 tokens and of the user's CAPI store into
    ''' ListeCertificats.txt in the given folder, one certificate configuration a line, as
    ''' CLSParamCertificat reads the profiles' CERT_*_CONFIG ("PKCS11;CN=..;SN=..;Provider=..;PEM=.."
    ''' or "CAPI;CN=..;SN=..;Provider=CAPI;PEM=.."). With no hardware certificate it says so first.
    ''' </summary>
    Public Sub Liste_Certificat_PKCS11_CAPI(ByVal PathCreationFichier As String, ByVal FormDetection As FormDetectionCertificat)
        Dim Lignes As New List(Of String)

        ' A message on the form, waited out before the detection goes on.
        Dim Signaler = Sub(Message As String, Icone As MessageBoxIcon)
                           FormDetection.ShowModalMsgBoxDialog(New ClsModalMsgBox(TurboDLL.General.Traduire("Détection des certificats"), Message, MessageBoxButtons.OK, Icone))
                           While FormDetection.gBlnAttenteForm
                               Threading.Thread.Sleep(100)
                           End While
                       End Sub

        Dim Erreur As String = ""
        For Each Cert As CertPKCS11 In PKCS11Helper.GetListeAllCertificats(Erreur)
            Lignes.Add("PKCS11;CN=" & Cert.CommonName & ";SN=" & Cert.NumeroSerie & ";Provider=" & Cert.CheminDLL & ";PEM=" & Cert.RawData)
        Next
        If Erreur = "" AndAlso Lignes.Count = 0 Then
            Erreur = "Aucun certificat matériel connu n'a été trouvé. " & vbCrLf & "Veuillez contacter le service technique de votre banque."
        End If
        If Erreur <> "" Then
            Signaler(Erreur, MessageBoxIcon.Warning)
        End If

        Dim Magasin As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        Magasin.Open(OpenFlags.ReadOnly)
        For Each Certificat As X509Certificate2 In Magasin.Certificates
            Lignes.Add("CAPI;CN=" & Certificat.GetNameInfo(X509NameType.SimpleName, False) & ";SN=" & Certificat.SerialNumber & ";Provider=CAPI;PEM=" & Convert.ToBase64String(Certificat.RawData))
        Next
        Magasin.Close()

        ' A folder that cannot be written is reported like the errors above, and the detection ends.
        Try
            File.WriteAllLines(Path.Combine(PathCreationFichier, "ListeCertificats.txt"), Lignes)
        Catch ex As Exception
            Signaler(ex.Message, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
