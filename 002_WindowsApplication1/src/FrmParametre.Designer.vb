<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmParametre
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ChkControleSEPA = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkControleCFONB = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkFiltrage = New DevExpress.XtraEditors.CheckEdit()
        Me.BtnPATH_Deplacement = New DevExpress.XtraEditors.SimpleButton()
        Me.ChkDeplacementFichier = New DevExpress.XtraEditors.CheckEdit()
        Me.TxtPathDeplacement = New System.Windows.Forms.TextBox()
        Me.OptHorodaterRenommer = New DevExpress.XtraEditors.CheckEdit()
        Me.OptSuppression = New DevExpress.XtraEditors.CheckEdit()
        Me.OptAucune = New DevExpress.XtraEditors.CheckEdit()
        Me.OptRenommer = New DevExpress.XtraEditors.CheckEdit()
        Me.BtnFile = New DevExpress.XtraEditors.SimpleButton()
        Me.TxtAutre = New System.Windows.Forms.TextBox()
        Me.TxtInternet = New System.Windows.Forms.TextBox()
        Me.ChkAutre = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkInternet = New DevExpress.XtraEditors.CheckEdit()
        Me.TxtDelaiEssais = New System.Windows.Forms.TextBox()
        Me.Label36 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtNbEssais = New System.Windows.Forms.TextBox()
        Me.Label1 = New DevExpress.XtraEditors.LabelControl()
        Me.CmdEnregistrer = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdQuitter = New DevExpress.XtraEditors.SimpleButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChkRetourScript = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkValidationMotdePasse = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkHashrapide = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkForceCAPI = New DevExpress.XtraEditors.CheckEdit()
        Me.BtnScript = New DevExpress.XtraEditors.SimpleButton()
        Me.TxtSCRIPT = New System.Windows.Forms.TextBox()
        Me.BtnPATH_COPY = New DevExpress.XtraEditors.SimpleButton()
        Me.TxtPATH_COPY = New System.Windows.Forms.TextBox()
        Me.ChkRetourAucun = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkRetourDuplication = New DevExpress.XtraEditors.CheckEdit()
        Me.FolderBrowserDialogPATH_COPY = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialogScript = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialogPathDeplacement = New System.Windows.Forms.FolderBrowserDialog()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ChkFusionXML = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkDecoupageXML = New DevExpress.XtraEditors.CheckEdit()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        CType(Me.ChkControleSEPA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkControleCFONB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkFiltrage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkDeplacementFichier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptHorodaterRenommer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptSuppression.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptAucune.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptRenommer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkAutre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkInternet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkRetourScript.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkValidationMotdePasse.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkHashrapide.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkForceCAPI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkRetourAucun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkRetourDuplication.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.ChkFusionXML.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkDecoupageXML.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChkControleSEPA
        '
        Me.ChkControleSEPA.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkControleSEPA.Location = New System.Drawing.Point(359, 14)
        Me.ChkControleSEPA.Name = "ChkControleSEPA"
        Me.ChkControleSEPA.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkControleSEPA.Properties.Appearance.Options.UseForeColor = True
        Me.ChkControleSEPA.Properties.Caption = "Filtrer les fichiers SEPA"
        Me.ChkControleSEPA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkControleSEPA.Size = New System.Drawing.Size(163, 19)
        Me.ChkControleSEPA.TabIndex = 116
        '
        'ChkControleCFONB
        '
        Me.ChkControleCFONB.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkControleCFONB.Location = New System.Drawing.Point(179, 14)
        Me.ChkControleCFONB.Name = "ChkControleCFONB"
        Me.ChkControleCFONB.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkControleCFONB.Properties.Appearance.Options.UseForeColor = True
        Me.ChkControleCFONB.Properties.Caption = "Contrôler les fichiers CFONB"
        Me.ChkControleCFONB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkControleCFONB.Size = New System.Drawing.Size(174, 19)
        Me.ChkControleCFONB.TabIndex = 115
        '
        'ChkFiltrage
        '
        Me.ChkFiltrage.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkFiltrage.Location = New System.Drawing.Point(8, 14)
        Me.ChkFiltrage.Name = "ChkFiltrage"
        Me.ChkFiltrage.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkFiltrage.Properties.Appearance.Options.UseForeColor = True
        Me.ChkFiltrage.Properties.Caption = "Filtrage des enregistrements"
        Me.ChkFiltrage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkFiltrage.Size = New System.Drawing.Size(174, 19)
        Me.ChkFiltrage.TabIndex = 114
        '
        'BtnPATH_Deplacement
        '
        Me.BtnPATH_Deplacement.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPATH_Deplacement.Appearance.Options.UseFont = True
        Me.BtnPATH_Deplacement.Location = New System.Drawing.Point(491, 64)
        Me.BtnPATH_Deplacement.Name = "BtnPATH_Deplacement"
        Me.BtnPATH_Deplacement.Size = New System.Drawing.Size(24, 17)
        Me.BtnPATH_Deplacement.TabIndex = 134
        Me.BtnPATH_Deplacement.Text = "......"
        '
        'ChkDeplacementFichier
        '
        Me.ChkDeplacementFichier.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkDeplacementFichier.Location = New System.Drawing.Point(8, 66)
        Me.ChkDeplacementFichier.Name = "ChkDeplacementFichier"
        Me.ChkDeplacementFichier.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkDeplacementFichier.Properties.Appearance.Options.UseForeColor = True
        Me.ChkDeplacementFichier.Properties.Caption = "Déplacer dans ce dossier :"
        Me.ChkDeplacementFichier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkDeplacementFichier.Size = New System.Drawing.Size(152, 19)
        Me.ChkDeplacementFichier.TabIndex = 121
        '
        'TxtPathDeplacement
        '
        Me.TxtPathDeplacement.BackColor = System.Drawing.Color.White
        Me.TxtPathDeplacement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPathDeplacement.Enabled = False
        Me.TxtPathDeplacement.Location = New System.Drawing.Point(180, 64)
        Me.TxtPathDeplacement.Name = "TxtPathDeplacement"
        Me.TxtPathDeplacement.Size = New System.Drawing.Size(303, 21)
        Me.TxtPathDeplacement.TabIndex = 133
        '
        'OptHorodaterRenommer
        '
        Me.OptHorodaterRenommer.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptHorodaterRenommer.Location = New System.Drawing.Point(8, 39)
        Me.OptHorodaterRenommer.Name = "OptHorodaterRenommer"
        Me.OptHorodaterRenommer.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.OptHorodaterRenommer.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptHorodaterRenommer.Properties.Appearance.Options.UseBackColor = True
        Me.OptHorodaterRenommer.Properties.Appearance.Options.UseForeColor = True
        Me.OptHorodaterRenommer.Properties.Caption = "Horodater et Renommer le fichier en .bak"
        Me.OptHorodaterRenommer.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.OptHorodaterRenommer.Properties.RadioGroupIndex = 1
        Me.OptHorodaterRenommer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptHorodaterRenommer.Size = New System.Drawing.Size(232, 19)
        Me.OptHorodaterRenommer.TabIndex = 120
        Me.OptHorodaterRenommer.TabStop = False
        '
        'OptSuppression
        '
        Me.OptSuppression.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSuppression.EditValue = True
        Me.OptSuppression.Location = New System.Drawing.Point(8, 14)
        Me.OptSuppression.Name = "OptSuppression"
        Me.OptSuppression.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.OptSuppression.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSuppression.Properties.Appearance.Options.UseBackColor = True
        Me.OptSuppression.Properties.Appearance.Options.UseForeColor = True
        Me.OptSuppression.Properties.Caption = "Suppression"
        Me.OptSuppression.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.OptSuppression.Properties.RadioGroupIndex = 1
        Me.OptSuppression.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSuppression.Size = New System.Drawing.Size(94, 19)
        Me.OptSuppression.TabIndex = 116
        '
        'OptAucune
        '
        Me.OptAucune.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAucune.Location = New System.Drawing.Point(250, 39)
        Me.OptAucune.Name = "OptAucune"
        Me.OptAucune.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.OptAucune.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAucune.Properties.Appearance.Options.UseBackColor = True
        Me.OptAucune.Properties.Appearance.Options.UseForeColor = True
        Me.OptAucune.Properties.Caption = "Aucun Renommage"
        Me.OptAucune.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.OptAucune.Properties.RadioGroupIndex = 1
        Me.OptAucune.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAucune.Size = New System.Drawing.Size(130, 19)
        Me.OptAucune.TabIndex = 119
        Me.OptAucune.TabStop = False
        '
        'OptRenommer
        '
        Me.OptRenommer.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptRenommer.Location = New System.Drawing.Point(250, 14)
        Me.OptRenommer.Name = "OptRenommer"
        Me.OptRenommer.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.OptRenommer.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptRenommer.Properties.Appearance.Options.UseBackColor = True
        Me.OptRenommer.Properties.Appearance.Options.UseForeColor = True
        Me.OptRenommer.Properties.Caption = "Renommer le fichier en .bak"
        Me.OptRenommer.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.OptRenommer.Properties.RadioGroupIndex = 1
        Me.OptRenommer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptRenommer.Size = New System.Drawing.Size(166, 19)
        Me.OptRenommer.TabIndex = 117
        Me.OptRenommer.TabStop = False
        '
        'BtnFile
        '
        Me.BtnFile.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFile.Appearance.Options.UseFont = True
        Me.BtnFile.Location = New System.Drawing.Point(463, 57)
        Me.BtnFile.Name = "BtnFile"
        Me.BtnFile.Size = New System.Drawing.Size(24, 17)
        Me.BtnFile.TabIndex = 132
        Me.BtnFile.Text = "......"
        Me.BtnFile.Visible = False
        '
        'TxtAutre
        '
        Me.TxtAutre.BackColor = System.Drawing.Color.White
        Me.TxtAutre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAutre.Location = New System.Drawing.Point(99, 54)
        Me.TxtAutre.Name = "TxtAutre"
        Me.TxtAutre.Size = New System.Drawing.Size(341, 21)
        Me.TxtAutre.TabIndex = 131
        Me.TxtAutre.Visible = False
        '
        'TxtInternet
        '
        Me.TxtInternet.BackColor = System.Drawing.Color.White
        Me.TxtInternet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInternet.Location = New System.Drawing.Point(99, 16)
        Me.TxtInternet.Name = "TxtInternet"
        Me.TxtInternet.Size = New System.Drawing.Size(341, 21)
        Me.TxtInternet.TabIndex = 130
        Me.TxtInternet.Visible = False
        '
        'ChkAutre
        '
        Me.ChkAutre.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkAutre.Location = New System.Drawing.Point(8, 56)
        Me.ChkAutre.Name = "ChkAutre"
        Me.ChkAutre.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkAutre.Properties.Appearance.Options.UseForeColor = True
        Me.ChkAutre.Properties.Caption = "Autre"
        Me.ChkAutre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkAutre.Size = New System.Drawing.Size(57, 19)
        Me.ChkAutre.TabIndex = 129
        '
        'ChkInternet
        '
        Me.ChkInternet.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkInternet.Location = New System.Drawing.Point(8, 18)
        Me.ChkInternet.Name = "ChkInternet"
        Me.ChkInternet.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkInternet.Properties.Appearance.Options.UseForeColor = True
        Me.ChkInternet.Properties.Caption = "Par Internet"
        Me.ChkInternet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkInternet.Size = New System.Drawing.Size(88, 19)
        Me.ChkInternet.TabIndex = 128
        '
        'TxtDelaiEssais
        '
        Me.TxtDelaiEssais.BackColor = System.Drawing.Color.White
        Me.TxtDelaiEssais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDelaiEssais.Location = New System.Drawing.Point(261, 13)
        Me.TxtDelaiEssais.Name = "TxtDelaiEssais"
        Me.TxtDelaiEssais.Size = New System.Drawing.Size(24, 21)
        Me.TxtDelaiEssais.TabIndex = 126
        Me.TxtDelaiEssais.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Appearance.Options.UseForeColor = True
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Location = New System.Drawing.Point(155, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 13)
        Me.Label36.TabIndex = 125
        Me.Label36.Text = "Délai entre 2 essais :"
        '
        'TxtNbEssais
        '
        Me.TxtNbEssais.BackColor = System.Drawing.Color.White
        Me.TxtNbEssais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNbEssais.Location = New System.Drawing.Point(109, 13)
        Me.TxtNbEssais.MinimumSize = New System.Drawing.Size(0, 21)
        Me.TxtNbEssais.Name = "TxtNbEssais"
        Me.TxtNbEssais.Size = New System.Drawing.Size(24, 21)
        Me.TxtNbEssais.TabIndex = 2
        Me.TxtNbEssais.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre d'essais :"
        '
        'CmdEnregistrer
        '
        Me.CmdEnregistrer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdEnregistrer.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEnregistrer.Appearance.Options.UseForeColor = True
        Me.CmdEnregistrer.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEnregistrer.Location = New System.Drawing.Point(350, 393)
        Me.CmdEnregistrer.Name = "CmdEnregistrer"
        Me.CmdEnregistrer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEnregistrer.Size = New System.Drawing.Size(88, 25)
        Me.CmdEnregistrer.TabIndex = 130
        Me.CmdEnregistrer.Text = TurboDLL.General.Traduire("&Enregistrer")
        '
        'CmdQuitter
        '
        Me.CmdQuitter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdQuitter.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdQuitter.Appearance.Options.UseForeColor = True
        Me.CmdQuitter.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdQuitter.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdQuitter.Location = New System.Drawing.Point(455, 393)
        Me.CmdQuitter.Name = "CmdQuitter"
        Me.CmdQuitter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdQuitter.Size = New System.Drawing.Size(88, 25)
        Me.CmdQuitter.TabIndex = 131
        Me.CmdQuitter.Text = "&Quitter"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Fichiers executables (*.exe)|*.exe|Tous les Fichiers (*.*)|*.*"
        '
        'ChkRetourScript
        '
        Me.ChkRetourScript.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkRetourScript.Location = New System.Drawing.Point(8, 53)
        Me.ChkRetourScript.Name = "ChkRetourScript"
        Me.ChkRetourScript.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkRetourScript.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkRetourScript.Properties.Appearance.Options.UseBackColor = True
        Me.ChkRetourScript.Properties.Appearance.Options.UseForeColor = True
        Me.ChkRetourScript.Properties.Caption = "Exécuter ce script :"
        Me.ChkRetourScript.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ChkRetourScript.Properties.RadioGroupIndex = 2
        Me.ChkRetourScript.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkRetourScript.Size = New System.Drawing.Size(128, 19)
        Me.ChkRetourScript.TabIndex = 116
        Me.ChkRetourScript.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ChkRetourScript, "Le fichier récupéré est passé en paramètre (1er argument)")
        '
        'ChkValidationMotdePasse
        '
        Me.ChkValidationMotdePasse.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkValidationMotdePasse.Location = New System.Drawing.Point(8, 16)
        Me.ChkValidationMotdePasse.Name = "ChkValidationMotdePasse"
        Me.ChkValidationMotdePasse.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkValidationMotdePasse.Properties.Appearance.Options.UseForeColor = True
        Me.ChkValidationMotdePasse.Properties.Caption = "Validation automatique des demandes de mot de passe"
        Me.ChkValidationMotdePasse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkValidationMotdePasse.Size = New System.Drawing.Size(296, 19)
        Me.ChkValidationMotdePasse.TabIndex = 116
        '
        'ChkHashrapide
        '
        Me.ChkHashrapide.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkHashrapide.Location = New System.Drawing.Point(314, 16)
        Me.ChkHashrapide.Name = "ChkHashrapide"
        Me.ChkHashrapide.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkHashrapide.Properties.Appearance.Options.UseForeColor = True
        Me.ChkHashrapide.Properties.Caption = "Activer hachage rapide"
        Me.ChkHashrapide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkHashrapide.Size = New System.Drawing.Size(174, 19)
        Me.ChkHashrapide.TabIndex = 115
        '
        'ChkForceCAPI
        '
        Me.ChkForceCAPI.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkForceCAPI.Location = New System.Drawing.Point(8, 41)
        Me.ChkForceCAPI.Name = "ChkForceCAPI"
        Me.ChkForceCAPI.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkForceCAPI.Properties.Appearance.Options.UseForeColor = True
        Me.ChkForceCAPI.Properties.Caption = "Utiliser le magasin de certificat Windows (CAPI)"
        Me.ChkForceCAPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkForceCAPI.Size = New System.Drawing.Size(296, 19)
        Me.ChkForceCAPI.TabIndex = 114
        '
        'BtnScript
        '
        Me.BtnScript.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnScript.Appearance.Options.UseFont = True
        Me.BtnScript.Location = New System.Drawing.Point(491, 55)
        Me.BtnScript.Name = "BtnScript"
        Me.BtnScript.Size = New System.Drawing.Size(24, 17)
        Me.BtnScript.TabIndex = 136
        Me.BtnScript.Text = "......"
        '
        'TxtSCRIPT
        '
        Me.TxtSCRIPT.BackColor = System.Drawing.Color.White
        Me.TxtSCRIPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSCRIPT.Enabled = False
        Me.TxtSCRIPT.Location = New System.Drawing.Point(180, 53)
        Me.TxtSCRIPT.Name = "TxtSCRIPT"
        Me.TxtSCRIPT.Size = New System.Drawing.Size(303, 21)
        Me.TxtSCRIPT.TabIndex = 135
        '
        'BtnPATH_COPY
        '
        Me.BtnPATH_COPY.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPATH_COPY.Appearance.Options.UseFont = True
        Me.BtnPATH_COPY.Location = New System.Drawing.Point(491, 26)
        Me.BtnPATH_COPY.Name = "BtnPATH_COPY"
        Me.BtnPATH_COPY.Size = New System.Drawing.Size(24, 17)
        Me.BtnPATH_COPY.TabIndex = 134
        Me.BtnPATH_COPY.Text = "......"
        '
        'TxtPATH_COPY
        '
        Me.TxtPATH_COPY.BackColor = System.Drawing.Color.White
        Me.TxtPATH_COPY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPATH_COPY.Enabled = False
        Me.TxtPATH_COPY.Location = New System.Drawing.Point(180, 26)
        Me.TxtPATH_COPY.Name = "TxtPATH_COPY"
        Me.TxtPATH_COPY.Size = New System.Drawing.Size(303, 21)
        Me.TxtPATH_COPY.TabIndex = 133
        '
        'ChkRetourAucun
        '
        Me.ChkRetourAucun.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkRetourAucun.EditValue = True
        Me.ChkRetourAucun.Location = New System.Drawing.Point(8, 3)
        Me.ChkRetourAucun.Name = "ChkRetourAucun"
        Me.ChkRetourAucun.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkRetourAucun.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkRetourAucun.Properties.Appearance.Options.UseBackColor = True
        Me.ChkRetourAucun.Properties.Appearance.Options.UseForeColor = True
        Me.ChkRetourAucun.Properties.Caption = "Aucune"
        Me.ChkRetourAucun.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ChkRetourAucun.Properties.RadioGroupIndex = 2
        Me.ChkRetourAucun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkRetourAucun.Size = New System.Drawing.Size(87, 19)
        Me.ChkRetourAucun.TabIndex = 119
        '
        'ChkRetourDuplication
        '
        Me.ChkRetourDuplication.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkRetourDuplication.Location = New System.Drawing.Point(8, 28)
        Me.ChkRetourDuplication.Name = "ChkRetourDuplication"
        Me.ChkRetourDuplication.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkRetourDuplication.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkRetourDuplication.Properties.Appearance.Options.UseBackColor = True
        Me.ChkRetourDuplication.Properties.Appearance.Options.UseForeColor = True
        Me.ChkRetourDuplication.Properties.Caption = "Dupliquer dans ce répertoire :"
        Me.ChkRetourDuplication.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ChkRetourDuplication.Properties.RadioGroupIndex = 2
        Me.ChkRetourDuplication.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkRetourDuplication.Size = New System.Drawing.Size(166, 19)
        Me.ChkRetourDuplication.TabIndex = 117
        Me.ChkRetourDuplication.TabStop = False
        '
        'OpenFileDialogScript
        '
        Me.OpenFileDialogScript.FileName = "OpenFileDialog2"
        Me.OpenFileDialogScript.Filter = "Fichiers scripts executables (*.vbs)|*.vbs|Tous les Fichiers (*.*)|*.*"
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.XtraTabControl1)
        Me.PanelControl1.Controls.Add(Me.CmdEnregistrer)
        Me.PanelControl1.Controls.Add(Me.CmdQuitter)
        Me.PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(567, 422)
        Me.PanelControl1.TabIndex = 136
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(5, 7)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(559, 369)
        Me.XtraTabControl1.TabIndex = 138
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.LabelControl3)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl2)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl1)
        Me.XtraTabPage1.Controls.Add(Me.Panel3)
        Me.XtraTabPage1.Controls.Add(Me.Panel2)
        Me.XtraTabPage1.Controls.Add(Me.Panel1)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(552, 340)
        Me.XtraTabPage1.Text = "Général"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelControl3.Appearance.Options.UseBackColor = True
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelControl3.LineVisible = True
        Me.LabelControl3.Location = New System.Drawing.Point(11, 197)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(525, 13)
        Me.LabelControl3.TabIndex = 142
        Me.LabelControl3.Text = "Validation de la télétransmission"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelControl2.Appearance.Options.UseBackColor = True
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(11, 90)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(525, 13)
        Me.LabelControl2.TabIndex = 141
        Me.LabelControl2.Text = "Communication EBICS"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelControl1.Appearance.Options.UseBackColor = True
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(11, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(525, 13)
        Me.LabelControl1.TabIndex = 140
        Me.LabelControl1.Text = "Général"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnFile)
        Me.Panel3.Controls.Add(Me.TxtInternet)
        Me.Panel3.Controls.Add(Me.ChkInternet)
        Me.Panel3.Controls.Add(Me.TxtAutre)
        Me.Panel3.Controls.Add(Me.ChkAutre)
        Me.Panel3.Location = New System.Drawing.Point(14, 216)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(524, 76)
        Me.Panel3.TabIndex = 137
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ChkValidationMotdePasse)
        Me.Panel2.Controls.Add(Me.ChkHashrapide)
        Me.Panel2.Controls.Add(Me.ChkForceCAPI)
        Me.Panel2.Location = New System.Drawing.Point(14, 109)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(524, 71)
        Me.Panel2.TabIndex = 136
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TxtDelaiEssais)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TxtNbEssais)
        Me.Panel1.Location = New System.Drawing.Point(13, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(524, 45)
        Me.Panel1.TabIndex = 135
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.LabelControl7)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl6)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl5)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl4)
        Me.XtraTabPage2.Controls.Add(Me.Panel7)
        Me.XtraTabPage2.Controls.Add(Me.Panel6)
        Me.XtraTabPage2.Controls.Add(Me.Panel5)
        Me.XtraTabPage2.Controls.Add(Me.Panel4)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(552, 340)
        Me.XtraTabPage2.Text = "Gestion des fichiers"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelControl7.Appearance.Options.UseBackColor = True
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl7.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelControl7.LineVisible = True
        Me.LabelControl7.Location = New System.Drawing.Point(11, 232)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(525, 13)
        Me.LabelControl7.TabIndex = 147
        Me.LabelControl7.Text = "Gestion des fichiers retour après télétransmission"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelControl6.Appearance.Options.UseBackColor = True
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelControl6.LineVisible = True
        Me.LabelControl6.Location = New System.Drawing.Point(11, 127)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(525, 13)
        Me.LabelControl6.TabIndex = 146
        Me.LabelControl6.Text = "Gestion des fichiers de remise après télétransmission"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelControl5.Appearance.Options.UseBackColor = True
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelControl5.LineVisible = True
        Me.LabelControl5.Location = New System.Drawing.Point(11, 72)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(525, 13)
        Me.LabelControl5.TabIndex = 145
        Me.LabelControl5.Text = "Gestion des fichiers XML (Retour) concaténés"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelControl4.Appearance.Options.UseBackColor = True
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelControl4.LineVisible = True
        Me.LabelControl4.Location = New System.Drawing.Point(11, 14)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(525, 13)
        Me.LabelControl4.TabIndex = 144
        Me.LabelControl4.Text = "Gestion des fichiers de remise avant télétransmission"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.ChkControleSEPA)
        Me.Panel7.Controls.Add(Me.ChkControleCFONB)
        Me.Panel7.Controls.Add(Me.ChkFiltrage)
        Me.Panel7.Location = New System.Drawing.Point(12, 24)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(525, 42)
        Me.Panel7.TabIndex = 142
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.ChkFusionXML)
        Me.Panel6.Controls.Add(Me.ChkDecoupageXML)
        Me.Panel6.Location = New System.Drawing.Point(11, 82)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(525, 33)
        Me.Panel6.TabIndex = 140
        '
        'ChkFusionXML
        '
        Me.ChkFusionXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkFusionXML.EditValue = True
        Me.ChkFusionXML.Location = New System.Drawing.Point(8, 13)
        Me.ChkFusionXML.Name = "ChkFusionXML"
        Me.ChkFusionXML.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkFusionXML.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkFusionXML.Properties.Appearance.Options.UseBackColor = True
        Me.ChkFusionXML.Properties.Appearance.Options.UseForeColor = True
        Me.ChkFusionXML.Properties.Caption = "Fusionner les blocs XML en un seul fichier"
        Me.ChkFusionXML.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ChkFusionXML.Properties.RadioGroupIndex = 10
        Me.ChkFusionXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkFusionXML.Size = New System.Drawing.Size(227, 19)
        Me.ChkFusionXML.TabIndex = 118
        '
        'ChkDecoupageXML
        '
        Me.ChkDecoupageXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkDecoupageXML.Location = New System.Drawing.Point(250, 13)
        Me.ChkDecoupageXML.Name = "ChkDecoupageXML"
        Me.ChkDecoupageXML.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkDecoupageXML.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkDecoupageXML.Properties.Appearance.Options.UseBackColor = True
        Me.ChkDecoupageXML.Properties.Appearance.Options.UseForeColor = True
        Me.ChkDecoupageXML.Properties.Caption = "Découper les blocs XML en fichiers mono bloc XML"
        Me.ChkDecoupageXML.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ChkDecoupageXML.Properties.RadioGroupIndex = 10
        Me.ChkDecoupageXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkDecoupageXML.Size = New System.Drawing.Size(263, 19)
        Me.ChkDecoupageXML.TabIndex = 119
        Me.ChkDecoupageXML.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.BtnPATH_Deplacement)
        Me.Panel5.Controls.Add(Me.TxtPathDeplacement)
        Me.Panel5.Controls.Add(Me.ChkDeplacementFichier)
        Me.Panel5.Controls.Add(Me.OptRenommer)
        Me.Panel5.Controls.Add(Me.OptAucune)
        Me.Panel5.Controls.Add(Me.OptHorodaterRenommer)
        Me.Panel5.Controls.Add(Me.OptSuppression)
        Me.Panel5.Location = New System.Drawing.Point(11, 136)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(525, 90)
        Me.Panel5.TabIndex = 138
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BtnScript)
        Me.Panel4.Controls.Add(Me.ChkRetourAucun)
        Me.Panel4.Controls.Add(Me.TxtSCRIPT)
        Me.Panel4.Controls.Add(Me.ChkRetourDuplication)
        Me.Panel4.Controls.Add(Me.BtnPATH_COPY)
        Me.Panel4.Controls.Add(Me.ChkRetourScript)
        Me.Panel4.Controls.Add(Me.TxtPATH_COPY)
        Me.Panel4.Location = New System.Drawing.Point(11, 251)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(525, 81)
        Me.Panel4.TabIndex = 136
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.XtraScrollableControl1.Appearance.Options.UseBackColor = True
        Me.XtraScrollableControl1.Controls.Add(Me.PanelControl1)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(573, 433)
        Me.XtraScrollableControl1.TabIndex = 137
        '
        'FrmParametre
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(573, 433)
        Me.Controls.Add(Me.XtraScrollableControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmParametre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parametrage de la communication"
        CType(Me.ChkControleSEPA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkControleCFONB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkFiltrage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkDeplacementFichier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptHorodaterRenommer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptSuppression.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptAucune.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptRenommer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkAutre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkInternet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkRetourScript.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkValidationMotdePasse.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkHashrapide.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkForceCAPI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkRetourAucun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkRetourDuplication.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.XtraTabPage2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.ChkFusionXML.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkDecoupageXML.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents OptSuppression As DevExpress.XtraEditors.CheckEdit
    Public WithEvents OptAucune As DevExpress.XtraEditors.CheckEdit
    Public WithEvents OptRenommer As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ChkFiltrage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtNbEssais As System.Windows.Forms.TextBox
    Public WithEvents ChkAutre As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ChkInternet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TxtInternet As System.Windows.Forms.TextBox
    Friend WithEvents TxtAutre As System.Windows.Forms.TextBox
    Public WithEvents Label36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtDelaiEssais As System.Windows.Forms.TextBox
    Public WithEvents CmdEnregistrer As DevExpress.XtraEditors.SimpleButton
    Public WithEvents CmdQuitter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnFile As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents ChkForceCAPI As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ChkRetourAucun As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ChkRetourDuplication As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ChkRetourScript As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents BtnPATH_COPY As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TxtPATH_COPY As System.Windows.Forms.TextBox
    Friend WithEvents BtnScript As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TxtSCRIPT As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialogPATH_COPY As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialogScript As System.Windows.Forms.OpenFileDialog
    Public WithEvents ChkControleCFONB As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ChkHashrapide As DevExpress.XtraEditors.CheckEdit
    Public WithEvents OptHorodaterRenommer As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ChkDeplacementFichier As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents BtnPATH_Deplacement As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TxtPathDeplacement As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialogPathDeplacement As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents ChkValidationMotdePasse As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Public WithEvents ChkControleSEPA As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ChkFusionXML As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ChkDecoupageXML As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Public WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Public WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Public WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Public WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Public WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Public WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Public WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
