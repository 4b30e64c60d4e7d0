<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormHPBValidation
    Inherits DevExpress.XtraEditors.XtraForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHPBValidation))
        Me.Label1 = New DevExpress.XtraEditors.LabelControl()
        Me.Label3 = New DevExpress.XtraEditors.LabelControl()
        Me.Label4 = New DevExpress.XtraEditors.LabelControl()
        Me.Label5 = New DevExpress.XtraEditors.LabelControl()
        Me.Label6 = New DevExpress.XtraEditors.LabelControl()
        Me.BtnOui = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnNon = New DevExpress.XtraEditors.SimpleButton()
        Me.Label7 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtServerURL = New DevExpress.XtraEditors.LabelControl()
        Me.TxtHostId = New DevExpress.XtraEditors.LabelControl()
        Me.TxtHashX002 = New DevExpress.XtraEditors.MemoEdit()
        Me.TxtHashE002 = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.TxtHashX002.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtHashE002.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Appearance.Options.UseFont = True
        Me.Label1.Appearance.Options.UseTextOptions = True
        Me.Label1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10, 1, 10, 10)
        Me.Label1.Size = New System.Drawing.Size(661, 96)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label3
        '
        Me.Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Appearance.Options.UseFont = True
        Me.Label3.Location = New System.Drawing.Point(160, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Host ID : "
        '
        'Label4
        '
        Me.Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Appearance.Options.UseFont = True
        Me.Label4.Location = New System.Drawing.Point(160, 245)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Hash E002 :"
        '
        'Label5
        '
        Me.Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.Appearance.Options.UseFont = True
        Me.Label5.Location = New System.Drawing.Point(160, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Hash X002 : "
        '
        'Label6
        '
        Me.Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.Appearance.Options.UseFont = True
        Me.Label6.Location = New System.Drawing.Point(160, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "URL : "
        '
        'BtnOui
        '
        Me.BtnOui.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOui.Location = New System.Drawing.Point(225, 386)
        Me.BtnOui.Name = "BtnOui"
        Me.BtnOui.Size = New System.Drawing.Size(102, 29)
        Me.BtnOui.TabIndex = 6
        Me.BtnOui.Text = "Oui"
        '
        'BtnNon
        '
        Me.BtnNon.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnNon.Location = New System.Drawing.Point(333, 386)
        Me.BtnNon.Name = "BtnNon"
        Me.BtnNon.Size = New System.Drawing.Size(102, 29)
        Me.BtnNon.TabIndex = 7
        Me.BtnNon.Text = "Non"
        '
        'Label7
        '
        Me.Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.Appearance.Options.UseFont = True
        Me.Label7.Appearance.Options.UseTextOptions = True
        Me.Label7.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Label7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.Label7.Location = New System.Drawing.Point(12, 324)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(637, 45)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Les valeurs des lignes Hash E002 et X002 correspondent-elles au document que la b" &
    "anque vous a envoyé ?"
        '
        'TxtServerURL
        '
        Me.TxtServerURL.Location = New System.Drawing.Point(264, 114)
        Me.TxtServerURL.Name = "TxtServerURL"
        Me.TxtServerURL.Size = New System.Drawing.Size(31, 13)
        Me.TxtServerURL.TabIndex = 10
        Me.TxtServerURL.Text = "Label8"
        '
        'TxtHostId
        '
        Me.TxtHostId.Location = New System.Drawing.Point(264, 139)
        Me.TxtHostId.Name = "TxtHostId"
        Me.TxtHostId.Size = New System.Drawing.Size(31, 13)
        Me.TxtHostId.TabIndex = 11
        Me.TxtHostId.Text = "Label8"
        '
        'TxtHashX002
        '
        Me.TxtHashX002.EditValue = ""
        Me.TxtHashX002.Location = New System.Drawing.Point(267, 165)
        Me.TxtHashX002.Name = "TxtHashX002"
        Me.TxtHashX002.Properties.Appearance.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHashX002.Properties.Appearance.Options.UseFont = True
        Me.TxtHashX002.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TxtHashX002.Size = New System.Drawing.Size(198, 72)
        Me.TxtHashX002.TabIndex = 14
        '
        'TxtHashE002
        '
        Me.TxtHashE002.Location = New System.Drawing.Point(267, 243)
        Me.TxtHashE002.Name = "TxtHashE002"
        Me.TxtHashE002.Properties.Appearance.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHashE002.Properties.Appearance.Options.UseFont = True
        Me.TxtHashE002.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TxtHashE002.ShowToolTips = False
        Me.TxtHashE002.Size = New System.Drawing.Size(198, 75)
        Me.TxtHashE002.TabIndex = 15
        '
        'FormHPBValidation
        '
        Me.AcceptButton = Me.BtnOui
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnNon
        Me.ClientSize = New System.Drawing.Size(661, 427)
        Me.Controls.Add(Me.TxtHashE002)
        Me.Controls.Add(Me.TxtHashX002)
        Me.Controls.Add(Me.TxtHostId)
        Me.Controls.Add(Me.TxtServerURL)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnNon)
        Me.Controls.Add(Me.BtnOui)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHPBValidation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Controle des certificats"
        Me.TopMost = True
        CType(Me.TxtHashX002.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtHashE002.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnOui As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnNon As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtServerURL As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtHostId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtHashX002 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents TxtHashE002 As DevExpress.XtraEditors.MemoEdit
End Class
