''' <summary>
''' Shows the bank's host ID, URL and certificate fingerprints. "Oui" or Enter closes with
''' DialogResult.OK; "Non" or Escape closes with Cancel; the caller acts on that result.
''' </summary>
Public Class FormHPBValidation

    Public pSTRHPB As String
    Public pCLSTeletransmissionEBICS As Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS

    ' #FRA-3119 : EBICS - Contrôle des certificats lors de l'echange HPB

    ''------------------------------------------------------------------------------------------------------
    ''Procedure             : FormHPBValidation_Load
    ''Description           : Gestion du formulaire de validation de la requete HPB
    ''Paramètre en entrée   : Néant
    ''------------------------------------------------------------------------------------------------------

    Private Sub FormHPBValidation_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = TurboDLL.General.Traduire("Controle des certificats")
        BtnOui.Text = TurboDLL.General.Traduire("Oui")
        BtnNon.Text = TurboDLL.General.Traduire("Non")

        Label7.Text = TurboDLL.General.Traduire("Les valeurs des lignes Hash E002 et X002 correspondent-elles au document que la banque vous a envoyé ?")
        ' Each sentence is translated on its own and then joined with a line break.
        Label1.Text = TurboDLL.General.Traduire("Le serveur EBICS de la banque vient d'envoyer de nouveaux certificats. Afin de garantir la provenance de ces certificats, il est nécessaire de procéder à un controle.") & " " & vbCrLf & TurboDLL.General.Traduire("Merci de vérifier que les données qui s'affichent ci-dessous correspondent aux données que la banque vous a envoyées :")

        ' Lecture des certificats de la banque
        TxtHostId.Text = pCLSTeletransmissionEBICS.Serveur.HostId
        TxtServerURL.Text = pCLSTeletransmissionEBICS.Serveur.URL

        Dim IsVersion3 As Boolean = False
        ' Only the exact string "3.0" selects version 3; "3" or "3.00" do not. A Nothing value
        ' throws here.
        If pCLSTeletransmissionEBICS.Operation.ClsEBICS.VersionServeurEBICS.Equals("3.0") Then IsVersion3 = True

        ' Parses the HPB response with the version flag, so the flag must be computed first.
        Dim MyCLSEBICSbank As New Classes_Teletransmission_EBICS.CLSEBICSBank(pCLSTeletransmissionEBICS.Serveur.HostId, pCLSTeletransmissionEBICS.Serveur.URL, pSTRHPB, IsVersion3)

        ' Création des empreintes des certificats
        'Certificats E002 (Chiffrement)
        TxtHashE002.Text = Classes_Teletransmission_EBICS.Generate_Hash_For_X509_Certificate(MyCLSEBICSbank.X509Encr.X509Certificate)

        'Certificats X002 (Authentification)
        TxtHashX002.Text = Classes_Teletransmission_EBICS.Generate_Hash_For_X509_Certificate(MyCLSEBICSbank.X509Auth.X509Certificate)

    End Sub

    ''------------------------------------------------------------------------------------------------------
    ''Procedure             : FormHPBValidation
    ''Description           : Formulaire d'affichage des nouvelles clés recu par la Banque
    ''Paramètre en entrée   : Objet contenant les données EBICS, Réponse HPB de la banque
    ''------------------------------------------------------------------------------------------------------
    Public Sub New(MyCLSEBICS As Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS, StrHPB As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        Icon = General.IconeSuiteEntreprise
        ' Load reads both fields, so they must be set before the form is shown.
        pCLSTeletransmissionEBICS = MyCLSEBICS
        pSTRHPB = StrHPB
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

End Class
