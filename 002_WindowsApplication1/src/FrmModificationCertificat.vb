' Shows the signature, authentication and encryption certificates of an EBICS profile and lets the
' user give the authentication and encryption PKCS12 files the same password as the signature
' certificate. The second constructor stores the CLSEBICS instance and the signature password.
' Load fills the labels and shows the signature certificate's subject name. It also locks the
' password boxes of any certificate that the signature password already opens. Clicking
' Synchroniser checks each unlocked old password, then re-protects that file with the signature
' password, and the form returns OK only when every step succeeds.
Imports System.Security.Cryptography.X509Certificates
Imports TurboDLL.General

Public Class FrmModificationCertificat
    Public Class Affichage

#Region "Attributs"
        Public StrMessageMsgBox As String = ""
        Public StrTitreMssgBox As String = ""
#End Region

    End Class
#Region "Attributs & Constructeurs"
    Public ProfilAffiche As String = ""
    Public CertificatePath As String
    ''' <summary>
    ''' Set only by the second constructor; Load reads it without a check, so the form must be built
    ''' through that constructor.
    ''' </summary>
    Private myCLSEBICS As CLSEBICS
    Public SignaturePassword As String

    Private blnGenerationTermine As Boolean = False
    Private cr As Integer = 0

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une itialisation quelconque après l'appel InitializeComponent().
        Me.Icon = General.IconeSuiteEntreprise


    End Sub

    Sub New(ByRef _myCLSEBICS As CLSEBICS, ByVal _SignaturePassword As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une itialisation quelconque après l'appel InitializeComponent().
        Me.Icon = General.IconeSuiteEntreprise
        myCLSEBICS = _myCLSEBICS
        ProfilAffiche = myCLSEBICS.Profil
        SignaturePassword = _SignaturePassword
        ' Replaces every occurrence (start 1, count -1) without regard to case, so a profile
        ' "_DEFAULT_" is shown as the translated "Tous utilisateurs".
        ProfilAffiche = Replace(ProfilAffiche, "_default_", Traduire("Tous utilisateurs"), 1, -1, CompareMethod.Text)

    End Sub

    Private Sub FrmModificationCertificat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A Retry result keeps the form open instead of closing it.
        If Me.DialogResult = System.Windows.Forms.DialogResult.Retry Then e.Cancel = True 'bug DevExpress
    End Sub

#End Region

#Region "Chargement"

    Private Sub FrmModificationCertificat_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Langues
        BtnAnnuler.Text = Traduire("Annuler")
        LabelControl16.Text = Traduire("Profil de sécurité")
        LabelControl8.Text = Traduire("Profil :")
        GroupControl1.Text = Traduire("Certificat Signature") & " "
        LabelControl7.Text = Traduire("Mot de passe :")
        LabelSignPKCS11Name.Text = Traduire("Certificat :") & " "
        LabelControl17.Text = Traduire("Type :")
        GroupControl2.Text = Traduire("Certificat Authentification")
        LabelControl5.Text = Traduire("Type :")
        LabelControl2.Text = Traduire("Ancien Mot de passe :")
        LabelControl1.Text = Traduire("Certificat :") & " "
        btnsynchro.Text = Traduire("Synchroniser")
        GroupControl3.Text = Traduire("Certificat Chiffrement")
        LabelControl3.Text = Traduire("Type :")
        LabelControl4.Text = Traduire("Ancien Mot de passe :")
        LabelControl6.Text = Traduire("Certificat :") & " "

        Me.Text = Traduire("Synchronisation des mots de passe")

        LblProfil.Text = ProfilAffiche

        ' This box's text is the new password that btnsynchro_Click applies to the other two
        ' certificates.
        TxtPasswordSignature.Text = SignaturePassword

        ' Each configuration string is parsed by CLSParamCertificat; only its type and path are
        ' read below.
        Dim myClsParamCertSign As New CLSParamCertificat(myCLSEBICS.Config_Cert_Sign)
        Dim myClsParamCertChif As New CLSParamCertificat(myCLSEBICS.Config_Cert_encr)
        Dim myClsParamCertAuth As New CLSParamCertificat(myCLSEBICS.Config_Cert_Auth)

        ' The stored signature certificate is turned into raw bytes with FromBase64 so
        ' X509Certificate2 can load it.
        Dim Rawdata As Byte() = FromBase64(myCLSEBICS.Cert_Sign_X509)

        Dim myX509certificates As New X509Certificate2(Rawdata)


        Dim CA As String = ""
        Dim NomCertificat As String = ""

        ' InStr returns a position, and Or on two integers is nonzero when either text is found.
        ' Each matching issuer part overwrites CA, so the last "cn=" or "o=" part wins.
        Dim PartiesEmetteur As String() = Split(myX509certificates.Issuer, ",")
        For Each Partie As String In PartiesEmetteur
            If InStr(Partie.ToLower, "cn=") Or InStr(Partie.ToLower, "o=") Then
                CA = ExtractCN(Partie)
            End If
        Next


        ' This match is case-sensitive, and the value is the text between the first and second
        ' "=". For example " CN=Signature01" gives "Signature01".
        Dim PartiesSujet As String() = Split(myX509certificates.Subject, ",")
        For Each Partie As String In PartiesSujet
            If InStr(Partie, "CN=") Then
                NomCertificat = Split(Partie, "=")(1)
            End If
        Next

        TxtCertificatSignature.Text = NomCertificat

        ' Only the exact value "PKCS12" counts as a software certificate; any other value, even an
        ' empty one, is shown as hardware.
        TxtTypeSignature.Text = IIf(myClsParamCertSign.Type_Certificat = "PKCS12", _
                                            "Certificat Logiciel", "Certificat Matériel")


        TxtCertificatAuthentification.Text = myClsParamCertAuth.Path_Certificat
        TxtTypeAuthentification.Text = IIf(myClsParamCertAuth.Type_Certificat = "PKCS12", _
                                            "Certificat Logiciel", "Certificat Matériel")

        TxtCertificatChiffrement.Text = myClsParamCertChif.Path_Certificat
        TxtTypeChiffrement.Text = IIf(myClsParamCertChif.Type_Certificat = "PKCS12", _
                                 "Certificat Logiciel", "Certificat Matériel")

        ' When the signature password already opens this certificate, the box shows a marker text
        ' and is disabled. btnsynchro_Click compares against that marker to skip the certificate.
        If blnCheckPasswordCertificates(myCLSEBICS.Config_Cert_Auth, SignaturePassword) Then
            TxtPasswordAuthentification.Text = Traduire("Mot de passe synchronisé")
            TxtPasswordAuthentification.Enabled = False
        End If

        If blnCheckPasswordCertificates(myCLSEBICS.Config_Cert_encr, SignaturePassword) Then
            TxtPasswordChiffrement.Text = Traduire("Mot de passe synchronisé")
            TxtPasswordChiffrement.Enabled = False
        End If

    End Sub
#End Region

#Region "Evènements"
    ''' <summary>
    ''' Controle les certificats et synchronise le mot de passe utilisateur
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnsynchro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsynchro.Click

        'Controle si les mots de passes sont tpujours les mêmes (depuis la derniere insertion ou mise a jour)
        If TxtPasswordAuthentification.Text <> Traduire("Mot de passe synchronisé") Then
            ' The old password typed by the user must open the file before any change is made. On
            ' failure, focus returns to the box and nothing further runs.
            If Not blnCheckPasswordCertificates(myCLSEBICS.Config_Cert_Auth, TxtPasswordAuthentification.Text) Then
                MsgBox(Traduire("Le mot de passe indiqué n'est pas valide.") & vbCrLf + Traduire("La synchronisation du certificat d'authentification ne peut être effectuée."), MsgBoxStyle.Critical, Traduire("Mot de passe invalide"))
                TxtPasswordAuthentification.Focus()
                Exit Sub
            Else
                ' The configuration is split on ";" and field 1 is used as the PKCS12 file path. A
                ' string with fewer than two fields would raise an index error here.
                Dim Cert_Auth() As String = Split(myCLSEBICS.Config_Cert_Auth, ";")
                ' Passes the file path, the verified old password and the signature box text, in
                ' that order.
                Dim Retour As Boolean = Crypto.PKCS12_Change_Password(Cert_Auth(1), TxtPasswordAuthentification.Text, TxtPasswordSignature.Text)
                If Not Retour Then
                    MsgBox(Traduire("La synchronisation du certificat d'authentification ne peut être effectuée."), MsgBoxStyle.Critical, Me.Text)
                    Exit Sub
                End If
            End If
        End If


        ' Runs only after the authentication step has passed or been skipped, so a file whose
        ' password is already synchronised is left untouched.
        If TxtPasswordChiffrement.Text <> Traduire("Mot de passe synchronisé") Then
            If Not blnCheckPasswordCertificates(myCLSEBICS.Config_Cert_encr, TxtPasswordChiffrement.Text) Then
                MsgBox(Traduire("Le mot de passe indiqué n'est pas valide.") & vbCrLf + Traduire("La synchronisation du certificat de chiffrement ne peut être effectuée."), MsgBoxStyle.Critical, Traduire("Mot de passe invalide"))
                TxtPasswordChiffrement.Focus()
                Exit Sub
            Else
                ' Takes the encryption file path from the same ";"-separated layout as the
                ' authentication configuration.
                Dim Cert_encr() As String = Split(myCLSEBICS.Config_Cert_encr, ";")
                Dim Retour As Boolean = Crypto.PKCS12_Change_Password(Cert_encr(1), TxtPasswordChiffrement.Text, TxtPasswordSignature.Text)
                If Not Retour Then
                    MsgBox(Traduire("La synchronisation du certificat de chiffrement ne peut être effectuée."), MsgBoxStyle.Critical, Me.Text)
                    Exit Sub
                End If
            End If
        End If

        ' Reached only when both certificates were synchronised or skipped; setting DialogResult
        ' closes the dialog.
        DialogResult = DialogResult.OK

    End Sub
#End Region

End Class
