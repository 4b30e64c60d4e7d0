' Generates the signing, authentication and encryption certificates of an EBICS profile under a
' password the user enters, then saves them to the database. The constructor receives the profile
' object. Clicking OK checks that both password fields match, starts BackgroundWorker1, whose
' DoWork creates the three certificate files, and pumps messages until it finishes. The UI thread
' then reopens each file with the password, stores its base64 data and hash in SERV_EBICS_PROFIL,
' and adds the password to a shared list. In automatic HCS renewal mode the form stays hidden and
' clicks OK itself during Load.
Imports TurboDLL.General

Public Class FormGenerationCertificat

    ''' <summary>
    ''' Display form of the profile name, with _default_ shown as Tous utilisateurs; it only feeds
    ''' LblProfil.
    ''' </summary>
    Public ProfilAffiche As String = ""
    Public CertificatePath As String
    Private myCLSEBICS As Classes_Teletransmission_EBICS.CLSEBICS
    ''' <summary>
    ''' Set by DoWork once generation returns and never cleared here, so a form instance generates
    ''' at most once; the wait loop in BtnOK_Click polls it.
    ''' </summary>
    Private blnGenerationTermine As Boolean = False
    ''' <summary>
    ''' Return code written by DoWork, where zero means success; it is meaningful only once
    ''' blnGenerationTermine is True.
    ''' </summary>
    Private cr As Integer = 0


    Public Class Affichage
        Public StrMessageMsgBox As String = ""
        Public StrTitreMssgBox As String = ""
    End Class

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Icon = IconeSuiteEntreprise
    End Sub


    ''' <summary>
    ''' The profile object is kept as a reference, so the caller sees DoWork's rewrite of its
    ''' Profil.
    ''' </summary>
    Public Sub New(ByRef _myCLSEBICS As Classes_Teletransmission_EBICS.CLSEBICS)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Icon = IconeSuiteEntreprise

        myCLSEBICS = _myCLSEBICS
        ProfilAffiche = myCLSEBICS.Profil
        ' The replace ignores case, so _DEFAULT_ also becomes Tous utilisateurs; only
        ' ProfilAffiche changes and myCLSEBICS.Profil keeps its value.
        ProfilAffiche = Replace(ProfilAffiche, "_default_", "Tous utilisateurs", , , CompareMethod.Text)
        ' Unattended renewal: both boxes get the same stored password, so the match check in
        ' BtnOK_Click passes without user input.
        If isRenouvellementAutoHCS Then
            Visible = False
            TxtPassword.Text = gstrPasswordAuto
            TxtPassword2.Text = gstrPasswordAuto
        End If
    End Sub

    Private Sub FormGenerationCertificat_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' BtnOK_Click sets Retry when the passwords differ. Cancelling the close keeps the dialog
        ' open for a new entry even though BtnOK's DialogResult is OK, which may close the form
        ' before BtnOK_Click runs: differing passwords then cancel that close too.
        If DialogResult = Windows.Forms.DialogResult.Retry OrElse DialogResult = Windows.Forms.DialogResult.OK AndAlso TxtPassword.Text <> TxtPassword2.Text Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmGeneration_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblProfil.Text = ProfilAffiche

        LabelControl1.Text = Traduire("Les certificats vont être créés pour le profil : ")
        BtnAnnuler.Text = Traduire("Annuler")
        LabelControl5.Text = Traduire("Mot de passe : * ")
        LabelControl2.Text = Traduire("Confirmation du mot de passe : *")
        LabelControl3.Text = Traduire("Veuillez indiquer le mot de passe qui protégera l'accès aux certificats :")
        LblGenerationCertificat.Text = Traduire("Génération des certificats...")
        LabelControl4.Text = Traduire("Nom :")
        LabelControl6.Text = Traduire("Prénom :")
        LabelControl7.Text = Traduire("Email :")
        Me.Text = Traduire("Génération des certificats")

        ' Starts generation from Load in automatic mode, so the hidden form never waits for a
        ' click.
        If isRenouvellementAutoHCS Then
            BtnOK.PerformClick()
        End If
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If TxtPassword.Text <> TxtPassword2.Text Then
                DevExpress.XtraEditors.XtraMessageBox.Show(
                    Traduire("Les mots de passe indiqués ne coincident pas. Veuillez renseigner un nouveau mot de passe."),
                    Traduire("Génération des certificats de transport"), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                TxtPassword.Text = ""
                TxtPassword2.Text = ""
                TxtPassword.Focus()
                DialogResult = DialogResult.Retry
                Exit Sub
            End If

            ' DoEvents in the wait loop below lets a second click reach this handler; the IsBusy
            ' check stops the worker from being started twice.
            If BackgroundWorker1.IsBusy Then Exit Sub
            BackgroundWorker1.RunWorkerAsync()

            MarqueeProgressBarControl1.Visible = True
            Windows.Forms.Application.DoEvents()
            LblGenerationCertificat.Visible = True

            ' Blocks this handler until DoWork sets the flag or the worker stops. DoEvents keeps the marquee animating
            ' and the form responsive, and cr is read only after the flag is set.
            While Not blnGenerationTermine AndAlso BackgroundWorker1.IsBusy
                Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(100)
            End While

            MarqueeProgressBarControl1.Visible = False

            ' A nonzero return code from ZaldaLix_Generate_Certificate means generation failed.
            If cr <> 0 OrElse Not blnGenerationTermine Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Traduire("La generation des certificats a échoué"), "Télétransmission")
                DialogResult = DialogResult.Abort
            Else
                ' Each config string is split on semicolons, and its second field is the file
                ' path, e.g. "x;C:\cert\sign.p12" gives C:\cert\sign.p12; a value without a
                ' semicolon throws here and ends in the Catch.
                Dim SignFileProfil As String = Split(myCLSEBICS.Config_Cert_Sign, ";")(1)
                Dim EncrFileProfil As String = Split(myCLSEBICS.Config_Cert_encr, ";")(1)
                Dim AuthFileProfil As String = Split(myCLSEBICS.Config_Cert_Auth, ";")(1)

                ' Reopening each file with the typed password yields its raw certificate bytes; a
                ' wrong password or a missing file throws into the Catch, which aborts the dialog.
                Dim MyX509Sign As New System.Security.Cryptography.X509Certificates.X509Certificate2(System.IO.File.ReadAllBytes(SignFileProfil), TxtPassword.Text)
                Dim MyX509Auth As New System.Security.Cryptography.X509Certificates.X509Certificate2(System.IO.File.ReadAllBytes(AuthFileProfil), TxtPassword.Text)
                Dim MyX509Encr As New System.Security.Cryptography.X509Certificates.X509Certificate2(System.IO.File.ReadAllBytes(EncrFileProfil), TxtPassword.Text)

                Dim b64_cert_sign As String = Classes_Teletransmission_EBICS.ToBase64(MyX509Sign.RawData)

                Dim Hash_Value_sign As String = Classes_Teletransmission_EBICS.Generate_Hash_For_X509_Certificate(MyX509Sign.RawData)

                Dim b64_cert_auth As String = Classes_Teletransmission_EBICS.ToBase64(MyX509Auth.RawData)

                Dim Hash_Value_auth As String = Classes_Teletransmission_EBICS.Generate_Hash_For_X509_Certificate(MyX509Auth.RawData)

                Dim b64_cert_encr As String = Classes_Teletransmission_EBICS.ToBase64(MyX509Encr.RawData)

                Dim Hash_Value_encr As String = Classes_Teletransmission_EBICS.Generate_Hash_For_X509_Certificate(MyX509Encr.RawData)

                ' Releases the certificate objects once their base64 and hash strings are taken.
                MyX509Sign.Reset()
                MyX509Auth.Reset()
                MyX509Encr.Reset()

                ' Maj BDD

                Dim strSQL As String = "UPDATE SERV_EBICS_PROFIL SET CERT_SIGN_X509 = '" & b64_cert_sign &
                    "', CERT_SIGN_HASH = '" & Hash_Value_sign & "', MOT_DE_PASSE = '" &
                    "', CERT_AUTH_X509 = '" & b64_cert_auth &
                    "', CERT_AUTH_HASH = '" & Hash_Value_auth & "', CERT_ENCR_X509 = '" & b64_cert_encr &
                    "', CERT_ENCR_HASH = '" & Hash_Value_encr & "' WHERE USERID ='" & Replace(myCLSEBICS.UserId, "'", "''") &
                    "' AND PARTNERID ='" & Replace(myCLSEBICS.PartnerId, "'", "''") & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(myCLSEBICS.HostId, "'", "''") & "' AND URL = '" & Replace(myCLSEBICS.URL, "'", "''") & "');"

                ' The UPDATE above writes each certificate's base64 data and hash and sets
                ' MOT_DE_PASSE to an empty string. It picks the row by user, partner and a server
                ' whose host and URL match, with single quotes doubled in those four values.
                Dim rowsaffected As Integer = 0

                ' The statement runs through TurboDLL when the transmission module's database name
                ' is listed in glstBddSql, and otherwise through General.ExecuterRequete with an
                ' empty second argument.
                If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD())) Then
                    rowsaffected = TurboDLL.BaseDeDonnees.ExecuterRequete(strSQL, Acces_Donnees.ListeModule.ModuleTransmission.BDD(), True, Nothing, True, -1, Nothing)
                Else
                    rowsaffected = General.ExecuterRequete(strSQL, "")
                End If

                ' Keeps the password in memory with its profile and signing config, in the shared
                ' gListeClsPassword list.
                Dim oPasswordEncoder As New Classes_Teletransmission_EBICS.CLSPassword
                oPasswordEncoder.password = TxtPassword.Text
                oPasswordEncoder.profil = myCLSEBICS.Profil
                oPasswordEncoder.CertificateConfig = myCLSEBICS.Config_Cert_Sign

                Classes_Teletransmission_EBICS.gListeClsPassword.Add(oPasswordEncoder)
            End If
        Catch ex As Exception
            Dim description As String = "Problème lors de la création des certificats" & vbCrLf & ex.Message
            ' Set first: GestionExceptionEBICS records the error and throws.
            DialogResult = DialogResult.Abort
            Classes_Teletransmission_EBICS.GestionExceptionEBICS(99999, description)
        End Try
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If Not blnGenerationTermine Then


            Dim SignFileProfil As String = Split(myCLSEBICS.Config_Cert_Sign, ";")(1)
            Dim EncrFileProfil As String = Split(myCLSEBICS.Config_Cert_encr, ";")(1)
            Dim AuthFileProfil As String = Split(myCLSEBICS.Config_Cert_Auth, ";")(1)

            Dim clsEase As ClsZALDALIX = New ClsZALDALIX
            ' Maps the display name back to _DEFAULT_ before the call; because the constructor
            ' changes only ProfilAffiche, this applies only when Profil already holds Tous
            ' utilisateurs.
            If myCLSEBICS.Profil = "Tous utilisateurs" Then
                myCLSEBICS.Profil = "_DEFAULT_"
            End If


            ' Receives the same three paths that BtnOK_Click later opens with this password, so
            ' both must agree for the reload to succeed.
            cr = clsEase.ZaldaLix_Generate_Certificate(myCLSEBICS.Profil, SignFileProfil, EncrFileProfil, AuthFileProfil, TxtPassword.Text)

            clsEase.Close()
            ' Set last, after Close, so the UI reads cr only once the call and cleanup have
            ' finished; an exception above leaves it False, which BtnOK_Click reports as a
            ' failure.
            blnGenerationTermine = True

        End If
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
    End Sub
End Class
