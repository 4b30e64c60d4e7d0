Partial Class FormProgrammationScenario
    Inherits DevExpress.XtraEditors.XtraForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As DevExpress.XtraEditors.LabelControl
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents BtnMaintenant As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BrnProgrammation As DevExpress.XtraEditors.SimpleButton
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New DevExpress.XtraEditors.LabelControl
        Me.BtnMaintenant = New DevExpress.XtraEditors.SimpleButton
        Me.BrnProgrammation = New DevExpress.XtraEditors.SimpleButton
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Appearance.Options.UseTextOptions = True
        Me.Label1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(342, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Souhaitez-vous lancer le scénario maintenant ou à l'heure programmée "
        '
        'BtnMaintenant
        '
        Me.BtnMaintenant.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnMaintenant.Location = New System.Drawing.Point(80, 43)
        Me.BtnMaintenant.Name = "BtnMaintenant"
        Me.BtnMaintenant.Size = New System.Drawing.Size(112, 26)
        Me.BtnMaintenant.TabIndex = 1
        Me.BtnMaintenant.Text = "Maintenant"
        '
        'BrnProgrammation
        '
        Me.BrnProgrammation.Location = New System.Drawing.Point(228, 43)
        Me.BrnProgrammation.Name = "BrnProgrammation"
        Me.BrnProgrammation.Size = New System.Drawing.Size(152, 26)
        Me.BrnProgrammation.TabIndex = 2
        Me.BrnProgrammation.Text = "A l'heure programmée"
        '
        'FormProgrammationScenario
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.BtnMaintenant
        Me.ClientSize = New System.Drawing.Size(450, 72)
        Me.Controls.Add(Me.BrnProgrammation)
        Me.Controls.Add(Me.BtnMaintenant)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormProgrammationScenario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programmation Scenario"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
