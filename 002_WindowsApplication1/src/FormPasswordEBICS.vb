' Asks for the password of an EBICS profile and shows the signing certificate behind it. The
' second constructor copies the profile name, any stored password and the base64 certificate out
' of the CLSEBICS object. The Load handler then decodes the certificate to show its issuer, holder
' and expiry, colouring the expiry date as a warning. Change handlers copy the typed password and
' the memorise checkbox into public fields, which the caller reads once the dialog closes.
Imports TurboDLL
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.XtraEditors

Public Class FormPasswordEBICS

    ''' <summary>
    ''' Shown in LblProfil; a "_default_" profile name is displayed as "Tous utilisateurs".
    ''' </summary>
    Public Profil As String = ""
    ''' <summary>
    ''' Decoded from myCLSEBICS.Cert_Sign_X509; it stays Nothing when that string is empty, and Load
    ''' then blanks the certificate labels.
    ''' </summary>
    Public MyCertificate() As Byte
    ''' <summary>
    ''' Set by the TextChanged handler, so it stays Nothing until the text box text first changes,
    ''' including when the constructor fills it.
    ''' </summary>
    Public Password_Form As String
    Public myCLSEBICS As Classes_Teletransmission_EBICS.CLSEBICS
    ''' <summary>
    ''' Set by CheckedChanged, so ticking the box in the constructor already sets it to True.
    ''' </summary>
    Public blnMemoPassword As Boolean = False
    Public Sub New()

        ' Appel nécessaire au Concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Me.Icon = General.IconeSuiteEntreprise
    End Sub

    ''' <summary>
    ''' blnMode_Signature only hides the memorise checkbox; all other setup comes from _myCLSEBICS.
    ''' </summary>
    Public Sub New(ByRef _myCLSEBICS As Classes_Teletransmission_EBICS.CLSEBICS, Optional ByVal blnMode_Signature As Boolean = False)

        ' Appel nécessaire au Concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Me.Icon = General.IconeSuiteEntreprise

        myCLSEBICS = _myCLSEBICS

        Profil = myCLSEBICS.Profil

        If myCLSEBICS.Password <> "" Then
            ' This placeholder stands for a stored blank password, so the box stays empty while
            ' the checkbox below is still ticked.
            If myCLSEBICS.Password = "FEINTE_PASSWORD_A_BLANC" Then
                'Ne rien mettre
                TxtPassword.Text = ""
            Else
                'remplacer par la valeur du montdepasse dans le fichier ini
                TxtPassword.Text = myCLSEBICS.Password
            End If
            ChkMemoPassword.Checked = True
        End If

        ' CompareMethod.Text makes the replacement case-insensitive, so "_DEFAULT_" inside a name
        ' is also rewritten.
        Profil = Replace(Profil, "_default_", "Tous utilisateurs", , , CompareMethod.Text)
        If LCase(Profil) = "_default_" Then Profil = "Tous utilisateurs"

        If myCLSEBICS.Cert_Sign_X509 <> "" Then
            MyCertificate = Classes_Teletransmission_EBICS.FromBase64(myCLSEBICS.Cert_Sign_X509)
        End If

        If blnMode_Signature Then
            ChkMemoPassword.Visible = False
        End If

        ' In renewal mode any prefilled password is cleared and the title is changed; Load keeps
        ' this title because it only sets the default one when UseRenew is False.
        If myCLSEBICS.UseRenew Then
            ChkMemoPassword.Visible = False
            TxtPassword.Text = ""
            Me.Text = TurboDLL.General.Traduire("Mot de passe requis pour les nouveaux certificats")
            LblWarningCertificat.Visible = True
        End If
    End Sub

    Private Sub FrmPasswordEBICS_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LabelControl4.Text = TurboDLL.General.Traduire("Certificat délivré par :") & " "
        LabelControl3.Text = TurboDLL.General.Traduire("Date d'expiration :")
        LabelControl2.Text = TurboDLL.General.Traduire("Certificat délivré à :") & " "
        LabelControl1.Text = TurboDLL.General.Traduire("Profil :") & " "
        BtnAnnuler.Text = TurboDLL.General.Traduire("Annuler")
        LabelControl5.Text = TurboDLL.General.Traduire("Mot de passe :") & " "
        ChkMemoPassword.Properties.Caption = TurboDLL.General.Traduire("Mémoriser le mot de passe")
        LblWarningCertificat.Text = TurboDLL.General.Traduire("Nouveaux certificats")
        BtnRenewNow.Text = TurboDLL.General.Traduire("Renouveler les certificats")
        If myCLSEBICS Is Nothing OrElse Not myCLSEBICS.UseRenew Then Me.Text = TurboDLL.General.Traduire("Mot de passe requis")
        LblProfil.Text = Profil
        Try
            If Not MyCertificate Is Nothing Then
                Dim MyCertificateTemp As New X509Certificate2(MyCertificate)

                Dim strSubject_From As String = ""
                Dim strSubject_To As String = ""
                Dim SplitDepartement() As String

                ' Every issuer part containing "cn=" or "o=" goes through ExtractCN and the last
                ' match wins, so for "CN=A, O=B" the O part is shown.
                SplitDepartement = Split(MyCertificateTemp.Issuer, ",")
                For Each strDepartement As String In SplitDepartement
                    If InStr(strDepartement.ToLower, "cn=") Or InStr(strDepartement.ToLower, "o=") Then
                        strSubject_From = Classes_Teletransmission_EBICS.ExtractCN(strDepartement)
                    End If
                Next

                SplitDepartement = Split(MyCertificateTemp.Subject, ",")
                For Each strDepartement As String In SplitDepartement
                    ' This match is case-sensitive and keeps the text after the first "=", so "
                    ' CN=Jean" gives "Jean".
                    If InStr(strDepartement, "CN=") Then
                        strSubject_To = Split(strDepartement, "=")(1)
                    End If
                Next

                Lblx509From.Text = strSubject_From
                Lblx509To.Text = strSubject_To

                ' An issuer string identical to the subject string is treated as a self-signed
                ' certificate.
                If MyCertificateTemp.Issuer = MyCertificateTemp.Subject Then
                    Lblx509From.Text = TurboDLL.General.Traduire("Certificat auto-signé")
                End If

                ' This is an exact, case-sensitive comparison against the value taken from the
                ' issuer.
                If strSubject_From = "_DEFAULT_" Then
                    Lblx509To.Text = TurboDLL.General.Traduire("Transport (Tous utilisateurs)")
                End If
                Lblx509Validity.Text = MyCertificateTemp.NotAfter.Date

                ' The 30-day pop-up appears only outside service mode and not for the HCS order
                ' type.
                If Not General.GMode_Service Then
                    If myCLSEBICS.OrderType <> OrderTType.HCS Then
                        'Alerte Renouvellement
                        'Alert us that certificat is expiring
                        AlertRenouvellement(MyCertificateTemp)
                    End If
                End If

                ' DateDiff with DateInterval.Month counts calendar-month boundaries, not elapsed
                ' time. For example, from 31 January to 1 February it gives 1, and for an expiry
                ' later in the current month it gives 0. Expiry itself is therefore checked
                ' against the actual date.
                If DateDiff(DateInterval.Month, Now(), MyCertificateTemp.NotAfter) <= General.GintWarning_Expiration AndAlso MyCertificateTemp.NotAfter >= Now() Then
                    Lblx509Validity.ForeColor = Color.DarkOrange
                    ' The renew shortcut is offered only for order types other than HCS.
                    If myCLSEBICS.OrderType <> OrderTType.HCS Then
                        BtnRenewNow.Visible = True
                    End If
                    Lblx509Validity.ToolTip = TurboDLL.General.Traduire("Votre certificat expire bientôt, pensez à renouveler votre certificat")
                ElseIf MyCertificateTemp.NotAfter < Now() Then
                    Lblx509Validity.ForeColor = Color.DarkRed
                    Lblx509Validity.ToolTip = TurboDLL.General.Traduire("Votre certificat a expiré")
                Else
                    Lblx509Validity.ForeColor = Color.Black
                    Lblx509Validity.ToolTip = ""
                End If


            Else
                Lblx509From.Text = ""
                Lblx509To.Text = ""
                Lblx509Validity.Text = ""
            End If
        Catch ex As Exception
            ' Any failure, such as unreadable bytes, is logged with its stack trace, and the
            ' dialog still opens with "Non disponible" labels.
            Dim strErreur As String = ex.Message & ex.StackTrace
            TurboDLL.GestionLogs.Ecrit_Log_Exception(strErreur)
            ' traite le cas si certificats corrompus, ou problème de lecture des données
            Lblx509From.Text = TurboDLL.General.Traduire("Non disponible")
            Lblx509To.Text = TurboDLL.General.Traduire("Non disponible")
            Lblx509Validity.Text = TurboDLL.General.Traduire("Non disponible")
        End Try
    End Sub

    Private Sub TxtPassword_EditValueChanged(sender As Object, e As EventArgs) Handles TxtPassword.TextChanged
        Password_Form = TxtPassword.Text
    End Sub

    Private Sub FormPasswordEBICS_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtPassword.Focus()
    End Sub

    Private Sub ChkMemoPassword_CheckedChanged(sender As Object, e As EventArgs) Handles ChkMemoPassword.CheckedChanged
        blnMemoPassword = ChkMemoPassword.Checked
    End Sub

    Private Sub BtnRenewNow_Click(sender As Object, e As EventArgs) Handles BtnRenewNow.Click
        ' Leaves this dialog through FermetureProgramme, passing the profile-management value.
        General.FermetureProgramme(Enumere.ecPayProfileMngt)
    End Sub

    Private Sub AlertRenouvellement(mycetificatetemp As X509Certificate2)
        ' Both bounds are strict and use the current time: an expiry 29 days away warns, while one
        ' 30 days away or already past does not. This check is separate from the month-based
        ' GintWarning_Expiration colouring in Load.
        If mycetificatetemp.NotAfter > Now() AndAlso mycetificatetemp.NotAfter < Now.AddDays(30) Then
            XtraMessageBox.Show(TurboDLL.General.Traduire("Vos certificats logiciels expirent dans moins de 30 jours,") + vbCrLf + vbCrLf + TurboDLL.General.Traduire("il est recommandé de le renouveler dès que possible."), TurboDLL.General.Traduire("Attention: les certificats sont en train d'expirer"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
