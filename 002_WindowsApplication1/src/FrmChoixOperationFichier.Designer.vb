Partial Class FrmChoixOperationFichier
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

    Friend WithEvents LblQuestion As DevExpress.XtraEditors.LabelControl
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents BtnValider As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmbOperation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As DevExpress.XtraEditors.LabelControl
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblQuestion = New DevExpress.XtraEditors.LabelControl
        Me.BtnValider = New DevExpress.XtraEditors.SimpleButton
        Me.CmbOperation = New System.Windows.Forms.ComboBox
        Me.Label1 = New DevExpress.XtraEditors.LabelControl
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RichTxtCaracteristiques = New System.Windows.Forms.RichTextBox
        Me.BtnAnnuler = New DevExpress.XtraEditors.SimpleButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblQuestion
        '
        Me.LblQuestion.Appearance.Options.UseTextOptions = True
        Me.LblQuestion.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LblQuestion.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblQuestion.Location = New System.Drawing.Point(8, 12)
        Me.LblQuestion.Name = "LblQuestion"
        Me.LblQuestion.Size = New System.Drawing.Size(624, 51)
        Me.LblQuestion.TabIndex = 0
        Me.LblQuestion.Text = "Label1"
        '
        'BtnValider
        '
        Me.BtnValider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnValider.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnValider.Location = New System.Drawing.Point(452, 392)
        Me.BtnValider.Name = "BtnValider"
        Me.BtnValider.Size = New System.Drawing.Size(80, 26)
        Me.BtnValider.TabIndex = 1
        Me.BtnValider.Text = "Valider"
        '
        'CmbOperation
        '
        Me.CmbOperation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOperation.Location = New System.Drawing.Point(8, 337)
        Me.CmbOperation.Name = "CmbOperation"
        Me.CmbOperation.Size = New System.Drawing.Size(620, 21)
        Me.CmbOperation.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 311)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Veuillez sélectionner l'opération dans la liste :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RichTxtCaracteristiques)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(625, 223)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Caractéristiques du fichier"
        '
        'RichTxtCaracteristiques
        '
        Me.RichTxtCaracteristiques.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTxtCaracteristiques.Location = New System.Drawing.Point(3, 17)
        Me.RichTxtCaracteristiques.Name = "RichTxtCaracteristiques"
        Me.RichTxtCaracteristiques.Size = New System.Drawing.Size(619, 203)
        Me.RichTxtCaracteristiques.TabIndex = 0
        Me.RichTxtCaracteristiques.Text = """"
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Location = New System.Drawing.Point(552, 392)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(80, 26)
        Me.BtnAnnuler.TabIndex = 5
        Me.BtnAnnuler.Text = "Annuler"
        '
        'FrmChoixOperationFichier
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.CancelButton = Me.BtnAnnuler
        Me.ClientSize = New System.Drawing.Size(644, 430)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbOperation)
        Me.Controls.Add(Me.BtnValider)
        Me.Controls.Add(Me.LblQuestion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmChoixOperationFichier"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sélectionnez une opération"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTxtCaracteristiques As System.Windows.Forms.RichTextBox
    Friend WithEvents BtnAnnuler As DevExpress.XtraEditors.SimpleButton
End Class
