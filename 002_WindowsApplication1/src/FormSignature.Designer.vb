<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSignature
    Inherits DevExpress.XtraEditors.XtraForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSignature))
        Me.LblProfil = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.BtnAnnuler = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.LblMontantTotal = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LblCompte = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LblTypeFichier = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LblNomFichier = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LblMessage = New DevExpress.XtraEditors.LabelControl()
        Me.LblConfigurationsMultiples = New DevExpress.XtraEditors.LabelControl()
        Me.CmbConfigurationsMultiples = New System.Windows.Forms.ComboBox()
        Me.BgwSign = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New DevExpress.XtraEditors.PanelControl()
        Me.BtnToutAnnuler = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox1 = New DevExpress.XtraEditors.GroupControl()
        Me.ChkConfirmationAuto = New DevExpress.XtraEditors.CheckEdit()
        Me.LblDateCertificat = New DevExpress.XtraEditors.LabelControl()
        Me.BtnRenewNow = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ChkConfirmationAuto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblProfil
        '
        Me.LblProfil.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProfil.Appearance.Options.UseFont = True
        Me.LblProfil.Location = New System.Drawing.Point(108, 30)
        Me.LblProfil.Name = "LblProfil"
        Me.LblProfil.Size = New System.Drawing.Size(46, 13)
        Me.LblProfil.TabIndex = 19
        Me.LblProfil.Text = "LblProfil"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(16, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl1.TabIndex = 15
        Me.LabelControl1.Text = "Signataire :"
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Location = New System.Drawing.Point(496, 9)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.BtnAnnuler.TabIndex = 24
        Me.BtnAnnuler.Text = "Annuler"
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(365, 9)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(125, 24)
        Me.BtnOK.TabIndex = 23
        Me.BtnOK.Text = "Confirmer la signature"
        '
        'LblMontantTotal
        '
        Me.LblMontantTotal.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblMontantTotal.Appearance.Options.UseFont = True
        Me.LblMontantTotal.Location = New System.Drawing.Point(109, 127)
        Me.LblMontantTotal.Name = "LblMontantTotal"
        Me.LblMontantTotal.Size = New System.Drawing.Size(93, 13)
        Me.LblMontantTotal.TabIndex = 27
        Me.LblMontantTotal.Text = "LblMontantTotal"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(17, 127)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(74, 13)
        Me.LabelControl6.TabIndex = 26
        Me.LabelControl6.Text = "Montant Total :"
        '
        'LblCompte
        '
        Me.LblCompte.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblCompte.Appearance.Options.UseFont = True
        Me.LblCompte.Appearance.Options.UseTextOptions = True
        Me.LblCompte.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LblCompte.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LblCompte.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblCompte.Location = New System.Drawing.Point(109, 93)
        Me.LblCompte.Name = "LblCompte"
        Me.LblCompte.Size = New System.Drawing.Size(442, 28)
        Me.LblCompte.TabIndex = 25
        Me.LblCompte.Text = "LblCompte"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(17, 93)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl9.TabIndex = 24
        Me.LabelControl9.Text = "Compte :"
        '
        'LblTypeFichier
        '
        Me.LblTypeFichier.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblTypeFichier.Appearance.Options.UseFont = True
        Me.LblTypeFichier.Location = New System.Drawing.Point(109, 61)
        Me.LblTypeFichier.Name = "LblTypeFichier"
        Me.LblTypeFichier.Size = New System.Drawing.Size(81, 13)
        Me.LblTypeFichier.TabIndex = 23
        Me.LblTypeFichier.Text = "LblTypeFichier"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(17, 61)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(80, 13)
        Me.LabelControl8.TabIndex = 22
        Me.LabelControl8.Text = "Type de Fichier :"
        '
        'LblNomFichier
        '
        Me.LblNomFichier.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblNomFichier.Appearance.Options.UseFont = True
        Me.LblNomFichier.Location = New System.Drawing.Point(109, 27)
        Me.LblNomFichier.Name = "LblNomFichier"
        Me.LblNomFichier.Size = New System.Drawing.Size(78, 13)
        Me.LblNomFichier.TabIndex = 21
        Me.LblNomFichier.Text = "LblNomFichier"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(17, 27)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(38, 13)
        Me.LabelControl7.TabIndex = 20
        Me.LabelControl7.Text = "Fichier :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LblMessage
        '
        Me.LblMessage.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblMessage.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LblMessage.Appearance.Options.UseFont = True
        Me.LblMessage.Appearance.Options.UseForeColor = True
        Me.LblMessage.Appearance.Options.UseTextOptions = True
        Me.LblMessage.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LblMessage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblMessage.Location = New System.Drawing.Point(16, 266)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(555, 56)
        Me.LblMessage.TabIndex = 116
        Me.LblMessage.Text = "LblMessage"
        '
        'LblConfigurationsMultiples
        '
        Me.LblConfigurationsMultiples.Location = New System.Drawing.Point(16, 220)
        Me.LblConfigurationsMultiples.Name = "LblConfigurationsMultiples"
        Me.LblConfigurationsMultiples.Size = New System.Drawing.Size(522, 13)
        Me.LblConfigurationsMultiples.TabIndex = 118
        Me.LblConfigurationsMultiples.Text = "Plusieurs configurations sont compatibles avec le fichier à envoyer, veuillez sé" & _
    "lectionner le serveur bancaire :"
        Me.LblConfigurationsMultiples.Visible = False
        '
        'CmbConfigurationsMultiples
        '
        Me.CmbConfigurationsMultiples.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbConfigurationsMultiples.Location = New System.Drawing.Point(16, 239)
        Me.CmbConfigurationsMultiples.Name = "CmbConfigurationsMultiples"
        Me.CmbConfigurationsMultiples.Size = New System.Drawing.Size(405, 21)
        Me.CmbConfigurationsMultiples.TabIndex = 117
        Me.CmbConfigurationsMultiples.Visible = False
        '
        'BgwSign
        '
        Me.BgwSign.WorkerReportsProgress = True
        '
        'Panel1
        '
        Me.Panel1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Appearance.Options.UseBackColor = True
        Me.Panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Panel1.Controls.Add(Me.BtnToutAnnuler)
        Me.Panel1.Controls.Add(Me.LabelControl4)
        Me.Panel1.Controls.Add(Me.BtnOK)
        Me.Panel1.Controls.Add(Me.BtnAnnuler)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 383)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(583, 40)
        Me.Panel1.TabIndex = 119
        '
        'BtnToutAnnuler
        '
        Me.BtnToutAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnToutAnnuler.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.BtnToutAnnuler.Location = New System.Drawing.Point(16, 9)
        Me.BtnToutAnnuler.Name = "BtnToutAnnuler"
        Me.BtnToutAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.BtnToutAnnuler.TabIndex = 1000
        Me.BtnToutAnnuler.Text = "Tout Annuler"
        Me.BtnToutAnnuler.Visible = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl4.Appearance.Options.UseBackColor = True
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl4.LineVisible = True
        Me.LabelControl4.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(583, 3)
        Me.LabelControl4.TabIndex = 999
        '
        'GroupBox1
        '
        Me.GroupBox1.Appearance.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Appearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.GroupBox1.Appearance.Options.UseBackColor = True
        Me.GroupBox1.Appearance.Options.UseBorderColor = True
        Me.GroupBox1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.GroupBox1.Controls.Add(Me.LblMontantTotal)
        Me.GroupBox1.Controls.Add(Me.LabelControl7)
        Me.GroupBox1.Controls.Add(Me.LabelControl6)
        Me.GroupBox1.Controls.Add(Me.LblNomFichier)
        Me.GroupBox1.Controls.Add(Me.LblCompte)
        Me.GroupBox1.Controls.Add(Me.LabelControl8)
        Me.GroupBox1.Controls.Add(Me.LabelControl9)
        Me.GroupBox1.Controls.Add(Me.LblTypeFichier)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 62)
        Me.GroupBox1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.GroupBox1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(562, 152)
        Me.GroupBox1.TabIndex = 1000
        Me.GroupBox1.Text = "Caractéristiques du fichier à signer"
        '
        'ChkConfirmationAuto
        '
        Me.ChkConfirmationAuto.Location = New System.Drawing.Point(14, 358)
        Me.ChkConfirmationAuto.Name = "ChkConfirmationAuto"
        Me.ChkConfirmationAuto.Properties.Caption = "Ne plus demander de confirmation pour les fichiers suivants"
        Me.ChkConfirmationAuto.Size = New System.Drawing.Size(522, 19)
        Me.ChkConfirmationAuto.TabIndex = 1001
        Me.ChkConfirmationAuto.Visible = False
        '
        'LblDateCertificat
        '
        Me.LblDateCertificat.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblDateCertificat.Appearance.Options.UseFont = True
        Me.LblDateCertificat.Location = New System.Drawing.Point(16, 333)
        Me.LblDateCertificat.Name = "LblDateCertificat"
        Me.LblDateCertificat.Size = New System.Drawing.Size(175, 13)
        Me.LblDateCertificat.TabIndex = 1002
        Me.LblDateCertificat.Text = "Date d'expiration : 01/01/2001"
        Me.LblDateCertificat.Visible = False
        '
        'BtnRenewNow
        '
        Me.BtnRenewNow.Image = CType(resources.GetObject("BtnRenewNow.Image"), System.Drawing.Image)
        Me.BtnRenewNow.Location = New System.Drawing.Point(401, 328)
        Me.BtnRenewNow.Name = "BtnRenewNow"
        Me.BtnRenewNow.Size = New System.Drawing.Size(159, 24)
        Me.BtnRenewNow.TabIndex = 1003
        Me.BtnRenewNow.Text = "Renouveler les certificats"
        Me.BtnRenewNow.Visible = False
        '
        'FormSignature
        '
        Me.AcceptButton = Me.BtnOK
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnuler
        Me.ClientSize = New System.Drawing.Size(583, 423)
        Me.Controls.Add(Me.BtnRenewNow)
        Me.Controls.Add(Me.LblDateCertificat)
        Me.Controls.Add(Me.ChkConfirmationAuto)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LblConfigurationsMultiples)
        Me.Controls.Add(Me.CmbConfigurationsMultiples)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.LblProfil)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSignature"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Signature"
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ChkConfirmationAuto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblProfil As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LblNomFichier As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblTypeFichier As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblCompte As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblMontantTotal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblMessage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblConfigurationsMultiples As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmbConfigurationsMultiples As System.Windows.Forms.ComboBox
    Friend WithEvents BgwSign As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ChkConfirmationAuto As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents BtnToutAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LblDateCertificat As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnRenewNow As DevExpress.XtraEditors.SimpleButton
End Class
