<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmResultat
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
    Friend WithEvents BtnRelance As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnQuitter As DevExpress.XtraEditors.SimpleButton

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BtnRelance = New DevExpress.XtraEditors.SimpleButton
        Me.BtnQuitter = New DevExpress.XtraEditors.SimpleButton
        Me.BtnConfirmation = New DevExpress.XtraEditors.SimpleButton
        Me.BtnImprimeCompteRendu = New DevExpress.XtraEditors.SimpleButton
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Signature_Jointe = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnRelance
        '
        Me.BtnRelance.Location = New System.Drawing.Point(627, 358)
        Me.BtnRelance.Name = "BtnRelance"
        Me.BtnRelance.Size = New System.Drawing.Size(120, 38)
        Me.BtnRelance.TabIndex = 1
        Me.BtnRelance.Text = "Relancer"
        '
        'BtnQuitter
        '
        Me.BtnQuitter.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnQuitter.Location = New System.Drawing.Point(755, 358)
        Me.BtnQuitter.Name = "BtnQuitter"
        Me.BtnQuitter.Size = New System.Drawing.Size(112, 38)
        Me.BtnQuitter.TabIndex = 2
        Me.BtnQuitter.Text = "Quitter"
        '
        'BtnConfirmation
        '
        Me.BtnConfirmation.Appearance.Options.UseTextOptions = True
        Me.BtnConfirmation.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.BtnConfirmation.Location = New System.Drawing.Point(184, 358)
        Me.BtnConfirmation.Name = "BtnConfirmation"
        Me.BtnConfirmation.Size = New System.Drawing.Size(168, 38)
        Me.BtnConfirmation.TabIndex = 4
        Me.BtnConfirmation.Text = "Confirmer la Télétransmission du fichier selectionné"
        '
        'BtnImprimeCompteRendu
        '
        Me.BtnImprimeCompteRendu.Location = New System.Drawing.Point(4, 358)
        Me.BtnImprimeCompteRendu.Name = "BtnImprimeCompteRendu"
        Me.BtnImprimeCompteRendu.Size = New System.Drawing.Size(168, 38)
        Me.BtnImprimeCompteRendu.TabIndex = 5
        Me.BtnImprimeCompteRendu.Text = "Imprimer Compte-Rendu"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(879, 352)
        Me.GridControl1.TabIndex = 7
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.Signature_Jointe})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Nom serveur"
        Me.GridColumn1.FieldName = "Nom_serveur"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 129
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Nom opération"
        Me.GridColumn2.FieldName = "Nom_operation"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 87
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Nom fichier"
        Me.GridColumn3.FieldName = "Nom_fichier"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 178
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Résultat"
        Me.GridColumn4.FieldName = "OK"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 300
        '
        'Signature_Jointe
        '
        Me.Signature_Jointe.Caption = "Signature jointe"
        Me.Signature_Jointe.FieldName = "Signature_Jointe"
        Me.Signature_Jointe.Name = "Signature_Jointe"
        Me.Signature_Jointe.Width = 104
        '
        'FrmResultat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.BtnQuitter
        Me.ClientSize = New System.Drawing.Size(879, 403)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.BtnImprimeCompteRendu)
        Me.Controls.Add(Me.BtnConfirmation)
        Me.Controls.Add(Me.BtnQuitter)
        Me.Controls.Add(Me.BtnRelance)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmResultat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Résultat de la communication"
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnConfirmation As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnImprimeCompteRendu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Signature_Jointe As DevExpress.XtraGrid.Columns.GridColumn
End Class
