' Asks whether a scenario should start now or wait for its scheduled time, and shows that time in
' the question. The dialog answers only through DialogResult: OK means wait for the scheduled
' time, and Cancel means start now.
Imports TurboDLL

Public Class FormProgrammationScenario
    Inherits DevExpress.XtraEditors.XtraForm

    Dim HeureProgrammation As String

    Public Sub New(ByVal Heure As String)
        ' The time is stored before InitializeComponent so that the Load handler can put it into
        ' the translated question.
        HeureProgrammation = Heure
        InitializeComponent()
        Me.Icon = General.IconeSuiteEntreprise
    End Sub

    Private Sub BtnMaintenant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMaintenant.Click
        ' Starting immediately is reported as Cancel, so Cancel here is a real choice and not an
        ' abort.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BrnProgrammation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrnProgrammation.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FormProgrammationScenario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = Traduire("Souhaitez-vous lancer le scénario maintenant ou à l'heure programmée") & " (" & HeureProgrammation & ") ?"

        BtnMaintenant.Text = Traduire("Maintenant")
        BrnProgrammation.Text = Traduire("A l'heure programmée")
        Me.Text = Traduire("Programmation Scenario")

    End Sub

End Class
