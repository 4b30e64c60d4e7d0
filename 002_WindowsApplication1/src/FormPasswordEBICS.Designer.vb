<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPasswordEBICS
    Inherits DevExpress.XtraEditors.XtraForm

    'Form irraffables écrase la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur irraffables
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur irraffables
    'Elle peut être modifiée à l'aide du Concepteur irraffables.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPasswordEBICS))
        Me.Lblx509Validity = New DevExpress.XtraEditors.LabelControl()
        Me.Lblx509From = New DevExpress.XtraEditors.LabelControl()
        Me.Lblx509To = New DevExpress.XtraEditors.LabelControl()
        Me.LblProfil = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.BtnAnnuler = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.ChkMemoPassword = New DevExpress.XtraEditors.CheckEdit()
        Me.Panel1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LblWarningCertificat = New System.Windows.Forms.Label()
        Me.BtnRenewNow = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.ChkMemoPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lblx509Validity
        '
        Me.Lblx509Validity.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Lblx509Validity.Appearance.Options.UseFont = True
        Me.Lblx509Validity.Location = New System.Drawing.Point(149, 155)
        Me.Lblx509Validity.Name = "Lblx509Validity"
        Me.Lblx509Validity.Size = New System.Drawing.Size(78, 13)
        Me.Lblx509Validity.TabIndex = 22
        Me.Lblx509Validity.Text = "LabelControl7"
        '
        'Lblx509From
        '
        Me.Lblx509From.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Lblx509From.Appearance.Options.UseFont = True
        Me.Lblx509From.Appearance.Options.UseTextOptions = True
        Me.Lblx509From.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.Lblx509From.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.Lblx509From.AutoEllipsis = True
        Me.Lblx509From.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Lblx509From.Location = New System.Drawing.Point(149, 122)
        Me.Lblx509From.Name = "Lblx509From"
        Me.Lblx509From.Size = New System.Drawing.Size(282, 29)
        Me.Lblx509From.TabIndex = 21
        Me.Lblx509From.Text = "LabelControl6"
        '
        'Lblx509To
        '
        Me.Lblx509To.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Lblx509To.Appearance.Options.UseFont = True
        Me.Lblx509To.Appearance.Options.UseTextOptions = True
        Me.Lblx509To.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.Lblx509To.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.Lblx509To.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Lblx509To.Location = New System.Drawing.Point(149, 90)
        Me.Lblx509To.Name = "Lblx509To"
        Me.Lblx509To.Size = New System.Drawing.Size(282, 25)
        Me.Lblx509To.TabIndex = 20
        Me.Lblx509To.Text = "LabelControl5"
        '
        'LblProfil
        '
        Me.LblProfil.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblProfil.Appearance.Options.UseFont = True
        Me.LblProfil.Location = New System.Drawing.Point(149, 57)
        Me.LblProfil.Name = "LblProfil"
        Me.LblProfil.Size = New System.Drawing.Size(45, 13)
        Me.LblProfil.TabIndex = 19
        Me.LblProfil.Text = "LblProfil"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(25, 122)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(108, 13)
        Me.LabelControl4.TabIndex = 18
        Me.LabelControl4.Text = "Certificat délivré par : "
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(25, 155)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl3.TabIndex = 17
        Me.LabelControl3.Text = "Date d'expiration :"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(25, 90)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(98, 13)
        Me.LabelControl2.TabIndex = 16
        Me.LabelControl2.Text = "Certificat délivré à : "
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(25, 57)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(34, 13)
        Me.LabelControl1.TabIndex = 15
        Me.LabelControl1.Text = "Profil : "
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Location = New System.Drawing.Point(236, 9)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.BtnAnnuler.TabIndex = 24
        Me.BtnAnnuler.Text = "Annuler"
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(125, 9)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 23
        Me.BtnOK.Text = "OK"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(25, 190)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(74, 13)
        Me.LabelControl5.TabIndex = 25
        Me.LabelControl5.Text = "Mot de passe : "
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(149, 187)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(205, 20)
        Me.TxtPassword.TabIndex = 26
        '
        'ChkMemoPassword
        '
        Me.ChkMemoPassword.Location = New System.Drawing.Point(149, 213)
        Me.ChkMemoPassword.Name = "ChkMemoPassword"
        Me.ChkMemoPassword.Properties.Caption = "Mémoriser le mot de passe"
        Me.ChkMemoPassword.Size = New System.Drawing.Size(153, 19)
        Me.ChkMemoPassword.TabIndex = 27
        '
        'Panel1
        '
        Me.Panel1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Appearance.Options.UseBackColor = True
        Me.Panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Panel1.Controls.Add(Me.LabelControl6)
        Me.Panel1.Controls.Add(Me.BtnOK)
        Me.Panel1.Controls.Add(Me.BtnAnnuler)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 249)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(437, 40)
        Me.Panel1.TabIndex = 28
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl6.Appearance.Options.UseBackColor = True
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl6.LineVisible = True
        Me.LabelControl6.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(437, 3)
        Me.LabelControl6.TabIndex = 999
        '
        'LblWarningCertificat
        '
        Me.LblWarningCertificat.AutoSize = True
        Me.LblWarningCertificat.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblWarningCertificat.ForeColor = System.Drawing.Color.DarkGreen
        Me.LblWarningCertificat.Location = New System.Drawing.Point(21, 20)
        Me.LblWarningCertificat.Name = "LblWarningCertificat"
        Me.LblWarningCertificat.Size = New System.Drawing.Size(148, 17)
        Me.LblWarningCertificat.TabIndex = 29
        Me.LblWarningCertificat.Text = "Nouveaux certificats"
        Me.LblWarningCertificat.Visible = False
        '
        'BtnRenewNow
        '
        Me.BtnRenewNow.Image = CType(resources.GetObject("BtnRenewNow.Image"), System.Drawing.Image)
        Me.BtnRenewNow.Location = New System.Drawing.Point(262, 151)
        Me.BtnRenewNow.Name = "BtnRenewNow"
        Me.BtnRenewNow.Size = New System.Drawing.Size(159, 24)
        Me.BtnRenewNow.TabIndex = 1004
        Me.BtnRenewNow.Text = "Renouveler les certificats"
        Me.BtnRenewNow.Visible = False
        '
        'FormPasswordEBICS
        '
        Me.AcceptButton = Me.BtnOK
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnuler
        Me.ClientSize = New System.Drawing.Size(437, 289)
        Me.Controls.Add(Me.BtnRenewNow)
        Me.Controls.Add(Me.LblWarningCertificat)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ChkMemoPassword)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.Lblx509Validity)
        Me.Controls.Add(Me.Lblx509From)
        Me.Controls.Add(Me.Lblx509To)
        Me.Controls.Add(Me.LblProfil)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPasswordEBICS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mot de passe requis"
        CType(Me.ChkMemoPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lblx509Validity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Lblx509From As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Lblx509To As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblProfil As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents ChkMemoPassword As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Panel1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblWarningCertificat As System.Windows.Forms.Label
    Friend WithEvents BtnRenewNow As DevExpress.XtraEditors.SimpleButton
End Class
