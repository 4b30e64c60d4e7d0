' Runs the bank file transmission in a dialog. A BackgroundWorker started on load calls
' Lancement_communication, which sends each operation to the ETEBAC3, EBICS, FTP/SFTP or SWIFTNet
' routine and then sets Communication_terminee. Timer1 polls that flag on the UI thread. It reruns
' the worker while tries remain and the RELANCE table still has rows not marked OK; otherwise it
' closes the dialog with OK. The routines get the form and reach the UI through ProgressChanged
' codes or the BeginInvoke-marshalled Show…/CloseModal methods, which report completion through
' gBlnAttenteForm, and every close ends with MajSequence and TraitementPostCommunication.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports System.Threading
Imports TurboDLL

Public Class FormDialogCommunication
    ''' <summary>
    ''' Set to True by Lancement_communication when a pass ends, even after an exception, and set
    ''' back to False by Timer1_Tick so that each pass is handled only once.
    ''' </summary>
    Public Communication_terminee As Boolean = False
    ''' <summary>
    ''' Guards against stacking message boxes: while one is open, its message loop can deliver
    ''' further ProgressChanged events, and those skip the box.
    ''' </summary>
    Private blnShowMessageBox As Boolean = False
    ''' <summary>
    ''' True from the moment a worker-thread call posts a dialog to the UI thread until that dialog
    ''' has closed.
    ''' </summary>
    Friend gBlnAttenteForm As Boolean = False
    Public MyFormPassword As FormPasswordEBICS
#Region "New"

    Public Sub New()

        ' Cet appel est requis par le concepteur windows form.
        InitializeComponent()
        Me.Icon = IconeSuiteEntreprise
        PictureBox3.Image = LogoSuiteEntreprise

        If gblnAfficherLogoTurbo = True Then
            imgLogoTurbo.Visible = True
        Else
            imgLogoTurbo.Visible = False
        End If
        ' The Turbo logo is stretched into a fixed 132×50 box, whatever the size of the image.
        imgLogoTurbo.Size = New Size(132, 50)
        imgLogoTurbo.SizeMode = PictureBoxSizeMode.StretchImage
        imgLogoTurbo.Image = LogoTurbo

    End Sub
#End Region

#Region "Page_Load"

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtnAnnuler.Text = Traduire("Annuler")
        Me.Text = Traduire("Logiciel de Communication Bancaire")
        ActivationTLS()
    End Sub
#End Region

#Region "Declaration des variables globales"
    ''' <summary>
    ''' Shows FrmResultat modally; no Handles clause ties it to a button here.
    ''' </summary>
    Private Sub BtnResultat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ObjForme As New FrmResultat
        ObjForme.ShowDialog()
    End Sub
#End Region

#Region "FormLoad"
    Private Sub FormDialogCommunication_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bgwCommunication.RunWorkerAsync()
    End Sub
#End Region

#Region "FormClosing"
    Private Sub FormDialogCommunication_Closing(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' When a form shown with ShowDialog is closed by the cancel button or the window's close
        ' box, DialogResult is Cancel; a close after success carries OK and skips this block.
        If Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
            LstMessage.Items.Add(Traduire("Interruption de la communication..."))
            LstMessage.ForeColor = Color.Red

            ' Lets the red interruption message paint before the cancellation work blocks the UI
            ' thread.
            Application.DoEvents()

            Select Case GMode_Communication_ETEBAC3
                Case "X28", "X32", "X282400"
                    Interruption_Utilisateur = True
                    ' CancelAsync only raises a cancellation request; the shared
                    ' Interruption_Utilisateur flag set beside it is the signal the transmission
                    ' code can see.
                    bgwCommunication.CancelAsync()

                Case "INTERNET"
                    Interruption_Utilisateur = True
                    bgwCommunication.CancelAsync()

            End Select
            InterruptionUtilisateurRelance()
        End If
        ' These run on every close, both after a cancel and after the OK close from Timer1_Tick.
        MajSequence()
        TraitementPostCommunication()
    End Sub

#End Region

#Region "Methode Lancement_communication"


    Public Sub Lancement_communication()

        Dim lngi As Integer
        Try
            Interruption_Utilisateur = False
            ' Reread at each pass. Only X28, X32 and X282400 route ETEBAC3 to the ZaldaLix modem
            ' path; any other value, such as INTERNET, uses the IP path.
            GMode_Communication_ETEBAC3 = RTrim(LireFichierINI(IniFile, "MODE", "TYPE", ""))
            GTableau_Operations = Initialisation_Tableau_Operation()

            ActivationTLS()

            For lngi = 0 To GTableau_Operations.Length - 1
                Select Case GTableau_Operations(lngi).Type_Server
                    Case "ETEBAC3"
                        ' The double negative reads as "mode is X28 or X32, or mode is X282400".
                        If Not (GMode_Communication_ETEBAC3 <> "X28" AndAlso _
                                GMode_Communication_ETEBAC3 <> "X32") OrElse _
                           GMode_Communication_ETEBAC3 = "X282400" Then
                            ZaldaLix_ETEBAC3.Communication_ZaldaLix(GMode_Communication_ETEBAC3, _
                                                                GTableau_Operations(lngi))
                        Else
                            Internet.Communication_TurboETEBACIP(Me, _
                                                                 GTableau_Operations(lngi))
                        End If

                    Case "EBICS"
                        Internet.Communication_EBICS(Me, GTableau_Operations(lngi))

                    Case "FTP"
                        ' Any connection mode other than SFTP, including an empty one, goes to
                        ' FTPS.
                        Select Case GTableau_Operations(lngi).Cls_Param_FTP.Mode_connexion
                            Case "SFTP"
                                SFtp_Module.Communication_SFTP(Me, GTableau_Operations(lngi))
                            Case Else
                                Ftps.Communication_FTPS(Me, GTableau_Operations(lngi))
                        End Select

                    ' An operation whose Type_Server matches none of these cases is skipped
                    ' without a message.
                    Case "SWIFTNet"
                        SWIFT_Net.Communication_SWIFTNet(Me, GTableau_Operations(lngi))
                End Select
            Next

        Catch ex As Exception
            Dim strErr As String = "Erreur lancement communication : " & ex.Message & ex.StackTrace
            GestionLogs.Ecrit_Log_Exception(strErr)
            ' This runs on the worker thread, so the box has no owner form.
            XtraMessageBox.Show("Erreur lancement communication : " & ex.Message & vbCrLf & _
                                "La communication va se terminer.", "Télétransmission")
        End Try

        ' Reached even after the Catch, so Timer1_Tick still ends or retries the session when
        ' launching fails.
        Communication_terminee = True
    End Sub
#End Region

#Region "Timer1_Tick"
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim Nb_essai_autorise As Integer
        Dim objFormAttente As FrmAttente

        ' The tick does nothing until a pass has finished, and nothing after a user interruption,
        ' whose closing path already handles the end.
        If Not Communication_terminee Or Interruption_Utilisateur Then
            Exit Sub
        End If

        Communication_terminee = False
        ' Val of a missing or non-numeric value gives 0, so no retry happens and the dialog closes
        ' with OK at the first finished pass.
        Nb_essai_autorise = CInt(Val(LireFichierINI(IniFile, "GENERAL", "Nbre_essais", "")))

        ' Example: Nbre_essais=2, with failed non-EBICS rows still present for the current IDEXE;
        ' the first two finished passes each start a new run, and the third closes the dialog.
        If Nb_essais_effectues < Nb_essai_autorise And _
           BaseDeDonnees.RecupererDonneesBase("SELECT * FROM RELANCE WHERE OK <> 'OK' AND NOM_FICHIER NOT LIKE 'Operation EBICS%' AND IDEXE=" & gintIDEXE & ";", _
                                              Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule(), True, Nothing, -1, Nothing, Nothing).Rows.Count > 0 Then
            TraitementPostCommunication()
            Nb_essais_effectues = Nb_essais_effectues + 1
            objFormAttente = New FrmAttente
            ' The dialog is hidden while FrmAttente is shown modally, so the retry starts only
            ' once the waiting form closes.
            Me.Hide()
            objFormAttente.ShowDialog()
            Me.Show()
            Me.Focus()
            bgwCommunication.CancelAsync()
            RAZNonOKTableRelance()
            ' RunWorkerAsync throws if the worker is still busy, so the loop pumps messages and
            ' sleeps 100 ms until DoWork has returned.
            While bgwCommunication.IsBusy
                Application.DoEvents()
                Thread.Sleep(100)
            End While
            bgwCommunication.RunWorkerAsync()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
#End Region

#Region "Bouton_annuler"
    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click
        Select Case GMode_Communication_ETEBAC3
            Case "INTERNET"
                Interruption_Utilisateur = True
                bgwCommunication.CancelAsync()
        End Select

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

#Region "Afficher un message d'erreur"
    Public Sub AlerteFormDialog(ByVal Message As String)
        XtraMessageBox.Show(Me, Message, "Télétransmission")
    End Sub
#End Region

#Region "bgwCommunication_DoWork"

    ''' <summary>
    ''' Runs on a pool thread, so Lancement_communication and everything it calls must go through
    ''' the marshalling methods below to touch controls; a FormSkin is created and disposed first.
    ''' </summary>
    Private Sub bgwCommunication_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwCommunication.DoWork
        Dim Objform As New FormSkin
        Objform.Dispose()
        Lancement_communication()
    End Sub
#End Region

#Region "bgwCommunication_ProgressChanged"

    ''' <summary>
    ''' Raised on the UI thread. Negative percentages are requests from the worker: -2 and -4 open
    ''' the EBICS password form with False or True, and -3 runs DetectionProxy with the first three
    ''' UserState items. Each clears gBlnAttenteForm once handled; any other code with a non-null
    ''' UserState carries screen data.
    ''' </summary>
    Private Sub bgwCommunication_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwCommunication.ProgressChanged
        Dim ObjDonneesAAfficher As clsDonneesAAfficherCommunication

        Try
            If e.ProgressPercentage = -2 Then
                MyFormPassword = New FormPasswordEBICS(e.UserState, False)
                MyFormPassword.ShowDialog()
                gBlnAttenteForm = False

            ElseIf e.ProgressPercentage = -4 Then
                MyFormPassword = New FormPasswordEBICS(e.UserState, True)
                MyFormPassword.ShowDialog()
                gBlnAttenteForm = False

            ElseIf e.ProgressPercentage = -3 Then
                DetectionProxy(e.UserState(0), e.UserState(1), e.UserState(2))
                gBlnAttenteForm = False

            ElseIf Not IsNothing(e.UserState) Then


                ObjDonneesAAfficher = CType(e.UserState, clsDonneesAAfficherCommunication)

                If ObjDonneesAAfficher.MessageBox <> "" AndAlso Not blnShowMessageBox Then
                    blnShowMessageBox = True
                    XtraMessageBox.Show(Me, ObjDonneesAAfficher.MessageBox, ObjDonneesAAfficher.TitleMessageBox, _
                                        MessageBoxButtons.OK, ObjDonneesAAfficher.TypeMessageBox)
                    ' The data object is reset after display, so a second report of the same
                    ' object does not show the box again.
                    ObjDonneesAAfficher.MessageBox = ""
                    ObjDonneesAAfficher.TitleMessageBox = ""
                    ObjDonneesAAfficher.TypeMessageBox = MessageBoxIcon.Information
                    blnShowMessageBox = False
                End If

                Lblmessage.Text = ObjDonneesAAfficher.TextLblMessage
                Label1.Text = ObjDonneesAAfficher.TextLabel1
                LblNbEnreg.Text = ObjDonneesAAfficher.TextNBEnregistrements
                Lbloctetsenvoyes.Text = ObjDonneesAAfficher.TextOctetsEnvoye
                LblSensTransaction.Text = ObjDonneesAAfficher.TextSensTransaction
                LblTailleFichier.Text = ObjDonneesAAfficher.TextLblTailleFichier
                LblTailleEnreg.Text = ObjDonneesAAfficher.TextTailleEnreg

                ' -1 means leave the list selection unchanged.
                If Not IsNothing(ObjDonneesAAfficher.SelectionLstMessage) AndAlso ObjDonneesAAfficher.SelectionLstMessage <> -1 Then
                    LstMessage.SetSelected(ObjDonneesAAfficher.SelectionLstMessage, True)
                End If

                If ObjDonneesAAfficher.AjoutTextLstMessage <> "" Then
                    LstMessage.Items.Add(ObjDonneesAAfficher.AjoutTextLstMessage)
                    ' One-shot fields are cleared after use, so each line is added only once even
                    ' when the object is reported again.
                    ObjDonneesAAfficher.AjoutTextLstMessage = ""
                End If

                If ObjDonneesAAfficher.TextUpdateListBox <> "" Then
                    UpdateListBox(LstMessage, ObjDonneesAAfficher.TextUpdateListBox)
                    ObjDonneesAAfficher.TextUpdateListBox = ""
                End If

                ' The worker decides when cancelling is allowed, for example during steps that
                ' must not be interrupted.
                BtnAnnuler.Enabled = ObjDonneesAAfficher.EnableBtnAnnuler

            End If
        Catch ex As System.Exception
            XtraMessageBox.Show(ex.Message, "Télétransmission")
        End Try

    End Sub
#End Region

#Region "FormDialogCommunication_Visible"

    Private Delegate Sub ShowModalDialogHandler(ByVal dialog As Form)

    ''' <summary>
    ''' From the worker thread this only posts the call and returns at once, with gBlnAttenteForm
    ''' already True, so a caller must wait for the flag to drop to False before it can assume the
    ''' dialog has closed.
    ''' </summary>
    Public Sub ShowModalDialog(ByVal dialog As Form)

        If Me.InvokeRequired Then
            gBlnAttenteForm = True
            Me.BeginInvoke(New ShowModalDialogHandler(AddressOf ShowModalDialog), New Object() {dialog})
        Else
            dialog.ShowDialog()
            Me.Refresh()
            gBlnAttenteForm = False
        End If

    End Sub

    Private Delegate Sub ShowModalMsgBoxHandler(ByRef Clsmsgbox As ClsModalMsgBox)

    ''' <summary>
    ''' Same pattern as ShowModalDialog. The button chosen is written into Clsmsgbox.DialogResult
    ''' before gBlnAttenteForm is cleared, so once the flag is False the result is in place.
    ''' </summary>
    Public Sub ShowModalMsgBoxDialog(ByRef Clsmsgbox As ClsModalMsgBox)

        If Me.InvokeRequired Then
            gBlnAttenteForm = True
            Me.BeginInvoke(New ShowModalMsgBoxHandler(AddressOf ShowModalMsgBoxDialog), New Object() {Clsmsgbox})
        Else
            Clsmsgbox.DialogResult = XtraMessageBox.Show(Clsmsgbox.StrContenuMsgBox, Clsmsgbox.strCaptionMsgbox, _
                                                         Clsmsgbox.MsgBoxButtons, Clsmsgbox.IconMsgBox)
            gBlnAttenteForm = False
        End If

    End Sub

#End Region

    Private Sub FormDialogCommunication_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub

#Region "CloseModal"

    Private Delegate Sub CloseModalHandler()

    ''' <summary>
    ''' Marshals Close onto the UI thread; it sets no flag, and BeginInvoke returns before the form
    ''' has closed.
    ''' </summary>
    Public Sub CloseModal()

        If Me.InvokeRequired Then
            Me.BeginInvoke(New CloseModalHandler(AddressOf CloseModal))
        Else
            Me.Close()
        End If
    End Sub

#End Region

#Region "Show Modal Formulaire"

    Private Delegate Sub ShowModalFormHandler(ByRef Clsmsgbox As ClsModalForm)

    ''' <summary>
    ''' Builds the requested form on the UI thread, stores its result in Clsmsgbox.DialogResult,
    ''' then clears gBlnAttenteForm, following the same hand-off as ShowModalDialog.
    ''' </summary>
    Public Sub ShowModalFormDialog(ByRef Clsmsgbox As ClsModalForm)
        Dim objform As Form = Nothing

        If Me.InvokeRequired Then
            gBlnAttenteForm = True
            Me.BeginInvoke(New ShowModalFormHandler(AddressOf ShowModalFormDialog), New Object() {Clsmsgbox})
        Else
            Select Case Clsmsgbox.Formulaire
                Case ClsModalForm.Type_Form.TypeFormGenerationCertificat
                    objform = New FormGenerationCertificat(Clsmsgbox.MyCLSEBICS)
                Case ClsModalForm.Type_Form.TypeFormHPBValidation
                    objform = New FormHPBValidation(Clsmsgbox.MyCLSTeletransmissionEBICS, Clsmsgbox.StrHPB)
                Case ClsModalForm.Type_Form.TypeFormSynchronisationMotDePasse
                    objform = New FrmModificationCertificat(Clsmsgbox.MyCLSEBICS, Clsmsgbox.SignaturePassword)
                Case ClsModalForm.Type_Form.TypeFormAnalyseFichier
                    objform = New FormAnalyseFichier
                    ' With blnIgnore set, earlier problems stay on the form and the new list is
                    ' added after them.
                    If Not Clsmsgbox.blnIgnore Then
                        CType(objform, FormAnalyseFichier).Clear() 'clear form
                    End If
                    CType(objform, FormAnalyseFichier).AddRange(Clsmsgbox.lstProbleme)
            End Select

            Clsmsgbox.DialogResult = objform.ShowDialog()
            ' A form shown with ShowDialog is only hidden when it closes, so it is disposed here
            ' explicitly.
            objform.Dispose()
            gBlnAttenteForm = False
        End If

    End Sub

#End Region

End Class
