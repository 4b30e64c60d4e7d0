<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectionCas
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


    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnRemise As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnSelectionOperation As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button4 As DevExpress.XtraEditors.SimpleButton
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button3 = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnRemise = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnSelectionOperation = New DevExpress.XtraEditors.SimpleButton()
        Me.Button4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(24, 43)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(168, 43)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Param"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(24, 112)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(168, 34)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Scenario relevé"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(24, 155)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(168, 43)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Operation relevé"
        '
        'BtnRemise
        '
        Me.BtnRemise.Location = New System.Drawing.Point(24, 215)
        Me.BtnRemise.Name = "BtnRemise"
        Me.BtnRemise.Size = New System.Drawing.Size(168, 43)
        Me.BtnRemise.TabIndex = 3
        Me.BtnRemise.Text = "Operation remise"
        '
        'BtnSelectionOperation
        '
        Me.BtnSelectionOperation.Location = New System.Drawing.Point(304, 60)
        Me.BtnSelectionOperation.Name = "BtnSelectionOperation"
        Me.BtnSelectionOperation.Size = New System.Drawing.Size(128, 26)
        Me.BtnSelectionOperation.TabIndex = 4
        Me.BtnSelectionOperation.Text = "SelectionOperation"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(272, 138)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(168, 34)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Scenario remise"
        '
        'SelectionCas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(472, 273)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.BtnSelectionOperation)
        Me.Controls.Add(Me.BtnRemise)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "SelectionCas"
        Me.Text = "SelectionCas"
        Me.ResumeLayout(False)

    End Sub

End Class
