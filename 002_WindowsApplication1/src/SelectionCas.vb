''' <summary>
''' A form of shortcut buttons for choosing what to run: four buttons store a fixed command string
''' in General.Commande_Manuelle and close the form, while the other two open FrmParametre or
''' FrmSelectionOperation as modal dialogs and leave this form open. The command strings follow the
''' pattern /ope+ followed by an operation file path, or /sce+ followed by a scenario name.
''' </summary>
Public Class SelectionCas

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As New FrmParametre
        frm.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        General.Commande_Manuelle = "/sce+scenarpetitext"
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        General.Commande_Manuelle = "/ope+C:\BPEURO32\AFB\TEST2EME01&QQ.EXT" '/ope+nomoperation/sce+nomscenario
        Me.Close()
    End Sub

    Private Sub BtnRemise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemise.Click
        General.Commande_Manuelle = "/ope+C:\BPEURO32\REMISES\BP1.VIR"
        Me.Close()
    End Sub

    Private Sub BtnSelectionOperation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectionOperation.Click
        Dim frm As New FrmSelectionOperation
        frm.ShowDialog()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        General.Commande_Manuelle = "/sce+BPVIR"
        Me.Close()
    End Sub
End Class
