Partial Class FormAnalyseFichier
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
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sbIgnorer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbEnvoyer As DevExpress.XtraEditors.SimpleButton

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LstMessage As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents sbAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Panel1 As DevExpress.XtraEditors.PanelControl

#Region " Code généré par le Concepteur Windows Form "

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LstMessage = New DevExpress.XtraEditors.ListBoxControl()
        Me.sbAnnuler = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel1 = New DevExpress.XtraEditors.PanelControl()
        Me.sbEnvoyer = New DevExpress.XtraEditors.SimpleButton()
        Me.sbIgnorer = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.LstMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstMessage
        '
        Me.LstMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LstMessage.HorizontalScrollbar = True
        Me.LstMessage.Location = New System.Drawing.Point(12, 12)
        Me.LstMessage.Name = "LstMessage"
        Me.LstMessage.Size = New System.Drawing.Size(678, 307)
        Me.LstMessage.TabIndex = 1
        '
        'sbAnnuler
        '
        Me.sbAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.sbAnnuler.Location = New System.Drawing.Point(562, 9)
        Me.sbAnnuler.Name = "sbAnnuler"
        Me.sbAnnuler.Size = New System.Drawing.Size(128, 25)
        Me.sbAnnuler.TabIndex = 3
        Me.sbAnnuler.Text = "Annuler tous les envois"
        '
        'Panel1
        '
        Me.Panel1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Appearance.Options.UseBackColor = True
        Me.Panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Panel1.Controls.Add(Me.sbEnvoyer)
        Me.Panel1.Controls.Add(Me.sbIgnorer)
        Me.Panel1.Controls.Add(Me.LabelControl4)
        Me.Panel1.Controls.Add(Me.sbAnnuler)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 332)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(702, 44)
        Me.Panel1.TabIndex = 45
        '
        'sbEnvoyer
        '
        Me.sbEnvoyer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbEnvoyer.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.sbEnvoyer.Location = New System.Drawing.Point(321, 9)
        Me.sbEnvoyer.Name = "sbEnvoyer"
        Me.sbEnvoyer.Size = New System.Drawing.Size(98, 25)
        Me.sbEnvoyer.TabIndex = 1002
        Me.sbEnvoyer.Text = "Envoyer ce fichier"
        '
        'sbIgnorer
        '
        Me.sbIgnorer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbIgnorer.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.sbIgnorer.Location = New System.Drawing.Point(425, 9)
        Me.sbIgnorer.Name = "sbIgnorer"
        Me.sbIgnorer.Size = New System.Drawing.Size(131, 25)
        Me.sbIgnorer.TabIndex = 1001
        Me.sbIgnorer.Text = "Ne pas envoyer ce fichier"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl4.Appearance.Options.UseBackColor = True
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl4.LineVisible = True
        Me.LabelControl4.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(702, 3)
        Me.LabelControl4.TabIndex = 1000
        '
        'FormAnalyseFichier
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(702, 376)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LstMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAnalyseFichier"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rapport d'analyse"
        Me.TopMost = True
        CType(Me.LstMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
