<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGenerationCertificat
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblProfil = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.BtnAnnuler = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.TxtPassword2 = New System.Windows.Forms.TextBox()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LblGenerationCertificat = New DevExpress.XtraEditors.LabelControl()
        Me.MarqueeProgressBarControl1 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TxtNom = New System.Windows.Forms.TextBox()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtPrenom = New System.Windows.Forms.TextBox()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblProfil
        '
        Me.LblProfil.Location = New System.Drawing.Point(234, 12)
        Me.LblProfil.Name = "LblProfil"
        Me.LblProfil.Size = New System.Drawing.Size(37, 13)
        Me.LblProfil.TabIndex = 19
        Me.LblProfil.Text = "LblProfil"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(216, 13)
        Me.LabelControl1.TabIndex = 15
        Me.LabelControl1.Text = "Les certificats vont être créés pour le profil : "
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Location = New System.Drawing.Point(208, 172)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.BtnAnnuler.TabIndex = 24
        Me.BtnAnnuler.Text = "Annuler"
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(127, 173)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 23
        Me.BtnOK.Text = "OK"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(33, 62)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(94, 13)
        Me.LabelControl5.TabIndex = 25
        Me.LabelControl5.Text = "Mot de passe : * "
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(224, 59)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(158, 20)
        Me.TxtPassword.TabIndex = 26
        '
        'TxtPassword2
        '
        Me.TxtPassword2.Location = New System.Drawing.Point(224, 95)
        Me.TxtPassword2.Name = "TxtPassword2"
        Me.TxtPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword2.Size = New System.Drawing.Size(158, 20)
        Me.TxtPassword2.TabIndex = 30
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(33, 98)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(185, 13)
        Me.LabelControl2.TabIndex = 29
        Me.LabelControl2.Text = "Confirmation du mot de passe : *"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 40)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(334, 13)
        Me.LabelControl3.TabIndex = 31
        Me.LabelControl3.Text = "Veuillez indiquer le mot de passe qui protégera l'accès aux certificats :"
        '
        'LblGenerationCertificat
        '
        Me.LblGenerationCertificat.Location = New System.Drawing.Point(32, 123)
        Me.LblGenerationCertificat.Name = "LblGenerationCertificat"
        Me.LblGenerationCertificat.Size = New System.Drawing.Size(135, 13)
        Me.LblGenerationCertificat.TabIndex = 33
        Me.LblGenerationCertificat.Text = "Génération des certificats..."
        Me.LblGenerationCertificat.Visible = False
        '
        'MarqueeProgressBarControl1
        '
        Me.MarqueeProgressBarControl1.EditValue = 0
        Me.MarqueeProgressBarControl1.Location = New System.Drawing.Point(32, 142)
        Me.MarqueeProgressBarControl1.Name = "MarqueeProgressBarControl1"
        Me.MarqueeProgressBarControl1.Size = New System.Drawing.Size(333, 10)
        Me.MarqueeProgressBarControl1.TabIndex = 34
        Me.MarqueeProgressBarControl1.Visible = False
        '
        'BackgroundWorker1
        '
        '
        'TxtNom
        '
        Me.TxtNom.Location = New System.Drawing.Point(127, 309)
        Me.TxtNom.Name = "TxtNom"
        Me.TxtNom.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtNom.Size = New System.Drawing.Size(255, 20)
        Me.TxtNom.TabIndex = 36
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(32, 312)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl4.TabIndex = 35
        Me.LabelControl4.Text = "Nom :"
        '
        'TxtPrenom
        '
        Me.TxtPrenom.Location = New System.Drawing.Point(127, 335)
        Me.TxtPrenom.Name = "TxtPrenom"
        Me.TxtPrenom.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPrenom.Size = New System.Drawing.Size(255, 20)
        Me.TxtPrenom.TabIndex = 38
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(33, 338)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl6.TabIndex = 37
        Me.LabelControl6.Text = "Prénom :"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(127, 361)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtEmail.Size = New System.Drawing.Size(255, 20)
        Me.TxtEmail.TabIndex = 40
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(33, 364)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl7.TabIndex = 39
        Me.LabelControl7.Text = "Email :"
        '
        'FormGenerationCertificat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 208)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.TxtPrenom)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.TxtNom)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.MarqueeProgressBarControl1)
        Me.Controls.Add(Me.LblGenerationCertificat)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.TxtPassword2)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.LblProfil)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormGenerationCertificat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Génération des certificats"
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblProfil As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents TxtPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblGenerationCertificat As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MarqueeProgressBarControl1 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents TxtNom As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtPrenom As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
End Class
