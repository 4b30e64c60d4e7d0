<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDialogCommunication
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

    Friend WithEvents LstMessage As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents Label1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Lblmessage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblNbEnreg As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblTailleFichier As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Lbloctetsenvoyes As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblNomFichier As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblSensTransaction As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblTailleEnreg As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Panel1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Panel2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents bgwCommunication As System.ComponentModel.BackgroundWorker
    Friend WithEvents imgLogoTurbo As System.Windows.Forms.PictureBox
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDialogCommunication))
        Me.LstMessage = New DevExpress.XtraEditors.ListBoxControl()
        Me.BtnAnnuler = New DevExpress.XtraEditors.SimpleButton()
        Me.Lblmessage = New DevExpress.XtraEditors.LabelControl()
        Me.Label1 = New DevExpress.XtraEditors.LabelControl()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LblNbEnreg = New DevExpress.XtraEditors.LabelControl()
        Me.LblTailleFichier = New DevExpress.XtraEditors.LabelControl()
        Me.Lbloctetsenvoyes = New DevExpress.XtraEditors.LabelControl()
        Me.LblNomFichier = New DevExpress.XtraEditors.LabelControl()
        Me.LblSensTransaction = New DevExpress.XtraEditors.LabelControl()
        Me.LblTailleEnreg = New DevExpress.XtraEditors.LabelControl()
        Me.Panel1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.Panel2 = New DevExpress.XtraEditors.PanelControl()
        Me.imgLogoTurbo = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.bgwCommunication = New System.ComponentModel.BackgroundWorker()
        CType(Me.LstMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.imgLogoTurbo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LstMessage
        '
        Me.LstMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LstMessage.HorizontalScrollbar = True
        Me.LstMessage.Location = New System.Drawing.Point(134, 81)
        Me.LstMessage.Name = "LstMessage"
        Me.LstMessage.Size = New System.Drawing.Size(565, 238)
        Me.LstMessage.TabIndex = 1
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Location = New System.Drawing.Point(618, 10)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(72, 25)
        Me.BtnAnnuler.TabIndex = 3
        Me.BtnAnnuler.Text = "Annuler"
        '
        'Lblmessage
        '
        Me.Lblmessage.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblmessage.Appearance.Options.UseForeColor = True
        Me.Lblmessage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Lblmessage.Location = New System.Drawing.Point(134, 37)
        Me.Lblmessage.Name = "Lblmessage"
        Me.Lblmessage.Size = New System.Drawing.Size(422, 19)
        Me.Lblmessage.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Appearance.Options.UseForeColor = True
        Me.Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Label1.Location = New System.Drawing.Point(134, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(359, 17)
        Me.Label1.TabIndex = 8
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'LblNbEnreg
        '
        Me.LblNbEnreg.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNbEnreg.Appearance.Options.UseForeColor = True
        Me.LblNbEnreg.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblNbEnreg.Location = New System.Drawing.Point(186, 62)
        Me.LblNbEnreg.Name = "LblNbEnreg"
        Me.LblNbEnreg.Size = New System.Drawing.Size(385, 13)
        Me.LblNbEnreg.TabIndex = 10
        '
        'LblTailleFichier
        '
        Me.LblTailleFichier.Location = New System.Drawing.Point(160, 0)
        Me.LblTailleFichier.Name = "LblTailleFichier"
        Me.LblTailleFichier.Size = New System.Drawing.Size(68, 13)
        Me.LblTailleFichier.TabIndex = 12
        Me.LblTailleFichier.Text = "LblTailleFichier"
        Me.LblTailleFichier.Visible = False
        '
        'Lbloctetsenvoyes
        '
        Me.Lbloctetsenvoyes.Location = New System.Drawing.Point(216, 0)
        Me.Lbloctetsenvoyes.Name = "Lbloctetsenvoyes"
        Me.Lbloctetsenvoyes.Size = New System.Drawing.Size(84, 13)
        Me.Lbloctetsenvoyes.TabIndex = 13
        Me.Lbloctetsenvoyes.Text = "Lbloctetsenvoyes"
        Me.Lbloctetsenvoyes.Visible = False
        '
        'LblNomFichier
        '
        Me.LblNomFichier.Location = New System.Drawing.Point(264, 0)
        Me.LblNomFichier.Name = "LblNomFichier"
        Me.LblNomFichier.Size = New System.Drawing.Size(65, 13)
        Me.LblNomFichier.TabIndex = 14
        Me.LblNomFichier.Text = "LblNomFichier"
        Me.LblNomFichier.Visible = False
        '
        'LblSensTransaction
        '
        Me.LblSensTransaction.Location = New System.Drawing.Point(312, 0)
        Me.LblSensTransaction.Name = "LblSensTransaction"
        Me.LblSensTransaction.Size = New System.Drawing.Size(92, 13)
        Me.LblSensTransaction.TabIndex = 15
        Me.LblSensTransaction.Text = "LblSensTransaction"
        Me.LblSensTransaction.Visible = False
        '
        'LblTailleEnreg
        '
        Me.LblTailleEnreg.Location = New System.Drawing.Point(360, 0)
        Me.LblTailleEnreg.Name = "LblTailleEnreg"
        Me.LblTailleEnreg.Size = New System.Drawing.Size(0, 13)
        Me.LblTailleEnreg.TabIndex = 16
        Me.LblTailleEnreg.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Appearance.Options.UseBackColor = True
        Me.Panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Panel1.Controls.Add(Me.LabelControl4)
        Me.Panel1.Controls.Add(Me.BtnAnnuler)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 332)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(702, 44)
        Me.Panel1.TabIndex = 45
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
        Me.LabelControl4.Size = New System.Drawing.Size(702, 3)
        Me.LabelControl4.TabIndex = 1000
        '
        'Panel2
        '
        Me.Panel2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Appearance.BackColor2 = System.Drawing.Color.White
        Me.Panel2.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.Panel2.Appearance.Options.UseBackColor = True
        Me.Panel2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Panel2.Controls.Add(Me.imgLogoTurbo)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(128, 332)
        Me.Panel2.TabIndex = 71
        '
        'imgLogoTurbo
        '
        Me.imgLogoTurbo.BackColor = System.Drawing.Color.Transparent
        Me.imgLogoTurbo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.imgLogoTurbo.Image = CType(resources.GetObject("imgLogoTurbo.Image"), System.Drawing.Image)
        Me.imgLogoTurbo.Location = New System.Drawing.Point(0, 297)
        Me.imgLogoTurbo.Name = "imgLogoTurbo"
        Me.imgLogoTurbo.Size = New System.Drawing.Size(128, 35)
        Me.imgLogoTurbo.TabIndex = 6
        Me.imgLogoTurbo.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Location = New System.Drawing.Point(16, 17)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(104, 112)
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        '
        'bgwCommunication
        '
        Me.bgwCommunication.WorkerReportsProgress = True
        Me.bgwCommunication.WorkerSupportsCancellation = True
        '
        'FormDialogCommunication
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(702, 376)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LblTailleEnreg)
        Me.Controls.Add(Me.LblSensTransaction)
        Me.Controls.Add(Me.LblNomFichier)
        Me.Controls.Add(Me.Lbloctetsenvoyes)
        Me.Controls.Add(Me.LblTailleFichier)
        Me.Controls.Add(Me.LblNbEnreg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lblmessage)
        Me.Controls.Add(Me.LstMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDialogCommunication"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Logiciel de Communication Bancaire"
        CType(Me.LstMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.imgLogoTurbo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub

End Class
