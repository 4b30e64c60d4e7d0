Imports TurboDLL
Imports DevExpress.XtraEditors
Imports System.Threading

Public Class FormDetectionCertificat

    ''' <summary>
    ''' True from when a message box request from another thread is queued until that box has been
    ''' closed on the UI thread.
    ''' </summary>
    Public gBlnAttenteForm As Boolean = True
    Public ProfilAffiche As String = ""
    Public PathCreationFichierPKCS11 As String = ""
    Dim myCLSEBICS As Classes_Teletransmission_EBICS.CLSEBICS
    ''' <summary>
    ''' Ends the wait loop in the Shown handler; it is set either when the worker finishes or when
    ''' the form starts closing.
    ''' </summary>
    Dim blnDetectionTermine As Boolean = False
    Dim cr As Integer = 0
    Public Sub New(ByVal _PathCreationFichierPKCS11 As String)
        InitializeComponent()
        PathCreationFichierPKCS11 = _PathCreationFichierPKCS11
        Me.Icon = General.IconeSuiteEntreprise
    End Sub

    Class Affichage
        Public StrMessageMsgBox As String = ""
        Public StrTitreMssgBox As String = ""
    End Class

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The form itself is passed to the listing routine alongside the file path.
        Classes_Teletransmission_EBICS.Liste_Certificat_PKCS11_CAPI(PathCreationFichierPKCS11, Me)
        blnDetectionTermine = True
    End Sub

    Private Sub FormDetectionCertificat_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Setting the flag here also lets the Shown loop stop if the form is closed before
        ' detection ends.
        blnDetectionTermine = True
    End Sub

    Private Sub FormDetectionCertificat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = TurboDLL.General.Traduire("Détection des certificats")
        Me.LabelControl1.Text = TurboDLL.General.Traduire("Detection des certificats matériels en cours ....")
    End Sub

    Private Sub FormDetectionCertificat_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.BackgroundWorker1.RunWorkerAsync()
        Me.MarqueeProgressBarControl1.Visible = True
        System.Windows.Forms.Application.DoEvents()
        ' Polls every 100 ms and pumps messages with DoEvents, so the marquee animates and
        ' marshalled message boxes can appear while the worker runs.
        While blnDetectionTermine = False
            System.Windows.Forms.Application.DoEvents()
            Thread.Sleep(100)
        End While
        Me.MarqueeProgressBarControl1.Visible = False
        Me.Close()
    End Sub

    Private Delegate Sub ShowModalMsgBoxHandler(ByRef Clsmsgbox As ClsModalMsgBox)
    Public Sub ShowModalMsgBoxDialog(ByRef Clsmsgbox As ClsModalMsgBox)
        ' Off the UI thread, BeginInvoke queues this same method on the UI thread and returns at
        ' once without waiting for the box.
        If Me.InvokeRequired Then
            gBlnAttenteForm = True
            Me.BeginInvoke(New ShowModalMsgBoxHandler(AddressOf ShowModalMsgBoxDialog), Clsmsgbox)

            Return
        End If
        XtraMessageBox.Show(Clsmsgbox.StrContenuMsgBox, Clsmsgbox.strCaptionMsgbox, Clsmsgbox.MsgBoxButtons, Clsmsgbox.IconMsgBox)
        ' Runs only after the box is dismissed, because XtraMessageBox.Show blocks until then.
        gBlnAttenteForm = False
    End Sub

    Private Sub FormDialogCommunication_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub

End Class
