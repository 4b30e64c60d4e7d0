<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmModificationCertificat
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
        Me.BtnAnnuler = New DevExpress.XtraEditors.SimpleButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.TxtPasswordSignature = New System.Windows.Forms.TextBox()
        Me.TxtCertificatSignature = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtTypeSignature = New DevExpress.XtraEditors.TextEdit()
        Me.LabelSignPKCS11Name = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.TxtTypeAuthentification = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtPasswordAuthentification = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtCertificatAuthentification = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnsynchro = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.TxtTypeChiffrement = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtPasswordChiffrement = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtCertificatChiffrement = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.TxtCertificatSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTypeSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.TxtTypeAuthentification.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPasswordAuthentification.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCertificatAuthentification.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.TxtTypeChiffrement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPasswordChiffrement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCertificatChiffrement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblProfil
        '
        Me.LblProfil.Location = New System.Drawing.Point(49, 42)
        Me.LblProfil.Name = "LblProfil"
        Me.LblProfil.Size = New System.Drawing.Size(37, 13)
        Me.LblProfil.TabIndex = 19
        Me.LblProfil.Text = "LblProfil"
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Location = New System.Drawing.Point(300, 415)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(75, 26)
        Me.BtnAnnuler.TabIndex = 24
        Me.BtnAnnuler.Text = "Annuler"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl16.Appearance.Options.UseBackColor = True
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseTextOptions = True
        Me.LabelControl16.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl16.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl16.LineVisible = True
        Me.LabelControl16.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(548, 24)
        Me.LabelControl16.TabIndex = 1000
        Me.LabelControl16.Text = "Profil de sécurité"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(12, 42)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl8.TabIndex = 1001
        Me.LabelControl8.Text = "Profil :"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.TxtPasswordSignature)
        Me.GroupControl1.Controls.Add(Me.TxtCertificatSignature)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.TxtTypeSignature)
        Me.GroupControl1.Controls.Add(Me.LabelSignPKCS11Name)
        Me.GroupControl1.Controls.Add(Me.LabelControl17)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 69)
        Me.GroupControl1.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.GroupControl1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(479, 104)
        Me.GroupControl1.TabIndex = 1002
        Me.GroupControl1.Text = "Certificat Signature "
        '
        'TxtPasswordSignature
        '
        Me.TxtPasswordSignature.Enabled = False
        Me.TxtPasswordSignature.Location = New System.Drawing.Point(116, 71)
        Me.TxtPasswordSignature.Name = "TxtPasswordSignature"
        Me.TxtPasswordSignature.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPasswordSignature.Size = New System.Drawing.Size(351, 20)
        Me.TxtPasswordSignature.TabIndex = 1010
        '
        'TxtCertificatSignature
        '
        Me.TxtCertificatSignature.Enabled = False
        Me.TxtCertificatSignature.Location = New System.Drawing.Point(116, 45)
        Me.TxtCertificatSignature.Name = "TxtCertificatSignature"
        Me.TxtCertificatSignature.Size = New System.Drawing.Size(351, 20)
        Me.TxtCertificatSignature.TabIndex = 1003
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(6, 74)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl7.TabIndex = 1009
        Me.LabelControl7.Text = "Mot de passe :"
        '
        'TxtTypeSignature
        '
        Me.TxtTypeSignature.Enabled = False
        Me.TxtTypeSignature.Location = New System.Drawing.Point(116, 19)
        Me.TxtTypeSignature.Name = "TxtTypeSignature"
        Me.TxtTypeSignature.Size = New System.Drawing.Size(351, 20)
        Me.TxtTypeSignature.TabIndex = 1002
        '
        'LabelSignPKCS11Name
        '
        Me.LabelSignPKCS11Name.Location = New System.Drawing.Point(6, 48)
        Me.LabelSignPKCS11Name.Name = "LabelSignPKCS11Name"
        Me.LabelSignPKCS11Name.Size = New System.Drawing.Size(54, 13)
        Me.LabelSignPKCS11Name.TabIndex = 1001
        Me.LabelSignPKCS11Name.Text = "Certificat : "
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(6, 22)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl17.TabIndex = 1000
        Me.LabelControl17.Text = "Type :"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.TxtTypeAuthentification)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Controls.Add(Me.TxtPasswordAuthentification)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.TxtCertificatAuthentification)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 179)
        Me.GroupControl2.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.GroupControl2.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.GroupControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(479, 104)
        Me.GroupControl2.TabIndex = 1004
        Me.GroupControl2.Text = "Certificat Authentification"
        '
        'TxtTypeAuthentification
        '
        Me.TxtTypeAuthentification.Enabled = False
        Me.TxtTypeAuthentification.Location = New System.Drawing.Point(116, 19)
        Me.TxtTypeAuthentification.Name = "TxtTypeAuthentification"
        Me.TxtTypeAuthentification.Size = New System.Drawing.Size(351, 20)
        Me.TxtTypeAuthentification.TabIndex = 1007
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(6, 22)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl5.TabIndex = 1006
        Me.LabelControl5.Text = "Type :"
        '
        'TxtPasswordAuthentification
        '
        Me.TxtPasswordAuthentification.Location = New System.Drawing.Point(116, 69)
        Me.TxtPasswordAuthentification.Name = "TxtPasswordAuthentification"
        Me.TxtPasswordAuthentification.Size = New System.Drawing.Size(351, 20)
        Me.TxtPasswordAuthentification.TabIndex = 1005
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(6, 72)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(106, 13)
        Me.LabelControl2.TabIndex = 1004
        Me.LabelControl2.Text = "Ancien Mot de passe :"
        '
        'TxtCertificatAuthentification
        '
        Me.TxtCertificatAuthentification.Enabled = False
        Me.TxtCertificatAuthentification.Location = New System.Drawing.Point(116, 45)
        Me.TxtCertificatAuthentification.Name = "TxtCertificatAuthentification"
        Me.TxtCertificatAuthentification.Size = New System.Drawing.Size(351, 20)
        Me.TxtCertificatAuthentification.TabIndex = 1003
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(6, 48)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl1.TabIndex = 1001
        Me.LabelControl1.Text = "Certificat : "
        '
        'btnsynchro
        '
        Me.btnsynchro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnsynchro.Location = New System.Drawing.Point(127, 415)
        Me.btnsynchro.Name = "btnsynchro"
        Me.btnsynchro.Size = New System.Drawing.Size(85, 26)
        Me.btnsynchro.TabIndex = 1008
        Me.btnsynchro.Text = "Synchroniser"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.TxtTypeChiffrement)
        Me.GroupControl3.Controls.Add(Me.LabelControl3)
        Me.GroupControl3.Controls.Add(Me.TxtPasswordChiffrement)
        Me.GroupControl3.Controls.Add(Me.LabelControl4)
        Me.GroupControl3.Controls.Add(Me.TxtCertificatChiffrement)
        Me.GroupControl3.Controls.Add(Me.LabelControl6)
        Me.GroupControl3.Location = New System.Drawing.Point(12, 289)
        Me.GroupControl3.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.GroupControl3.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.GroupControl3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(479, 104)
        Me.GroupControl3.TabIndex = 1005
        Me.GroupControl3.Text = "Certificat Chiffrement"
        '
        'TxtTypeChiffrement
        '
        Me.TxtTypeChiffrement.Enabled = False
        Me.TxtTypeChiffrement.Location = New System.Drawing.Point(116, 19)
        Me.TxtTypeChiffrement.Name = "TxtTypeChiffrement"
        Me.TxtTypeChiffrement.Size = New System.Drawing.Size(351, 20)
        Me.TxtTypeChiffrement.TabIndex = 1007
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(6, 22)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl3.TabIndex = 1006
        Me.LabelControl3.Text = "Type :"
        '
        'TxtPasswordChiffrement
        '
        Me.TxtPasswordChiffrement.Location = New System.Drawing.Point(116, 69)
        Me.TxtPasswordChiffrement.Name = "TxtPasswordChiffrement"
        Me.TxtPasswordChiffrement.Size = New System.Drawing.Size(351, 20)
        Me.TxtPasswordChiffrement.TabIndex = 1005
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(6, 72)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(106, 13)
        Me.LabelControl4.TabIndex = 1004
        Me.LabelControl4.Text = "Ancien Mot de passe :"
        '
        'TxtCertificatChiffrement
        '
        Me.TxtCertificatChiffrement.Enabled = False
        Me.TxtCertificatChiffrement.Location = New System.Drawing.Point(116, 43)
        Me.TxtCertificatChiffrement.Name = "TxtCertificatChiffrement"
        Me.TxtCertificatChiffrement.Size = New System.Drawing.Size(351, 20)
        Me.TxtCertificatChiffrement.TabIndex = 1003
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(6, 46)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl6.TabIndex = 1001
        Me.LabelControl6.Text = "Certificat : "
        '
        'FrmModificationCertificat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 450)
        Me.Controls.Add(Me.btnsynchro)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.LabelControl16)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.Controls.Add(Me.LblProfil)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmModificationCertificat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Synchronisation des mots de passe"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.TxtCertificatSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTypeSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.TxtTypeAuthentification.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPasswordAuthentification.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCertificatAuthentification.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.TxtTypeChiffrement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPasswordChiffrement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCertificatChiffrement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblProfil As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelSignPKCS11Name As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtCertificatSignature As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxtTypeSignature As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TxtCertificatAuthentification As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtPasswordAuthentification As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtTypeAuthentification As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnsynchro As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TxtTypeChiffrement As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtPasswordChiffrement As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtCertificatChiffrement As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtPasswordSignature As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
End Class
