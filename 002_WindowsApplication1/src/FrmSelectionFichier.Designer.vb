<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectionFichier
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
        Me.DataTableSelectionOperation = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.BtnAnnuler = New DevExpress.XtraEditors.SimpleButton
        Me.BtnContinuer = New DevExpress.XtraEditors.SimpleButton
        Me.DataSet1 = New System.Data.DataSet
        Me.LblScenarioLance = New DevExpress.XtraEditors.LabelControl
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colCoche = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colServeurBancaire = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNomduFichier = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colInfos = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LblOperation = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.TxtOperation = New DevExpress.XtraEditors.LabelControl
        Me.TxtServeur = New DevExpress.XtraEditors.LabelControl
        CType(Me.DataTableSelectionOperation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataTableSelectionOperation
        '
        Me.DataTableSelectionOperation.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5})
        Me.DataTableSelectionOperation.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "Coche"
        Me.DataColumn1.DataType = GetType(Boolean)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "Serveur Bancaire"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Nom de l'opération"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "Nom du Fichier"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "Infos"
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAnnuler.Location = New System.Drawing.Point(640, 411)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(72, 26)
        Me.BtnAnnuler.TabIndex = 5
        Me.BtnAnnuler.Text = "Annuler"
        '
        'BtnContinuer
        '
        Me.BtnContinuer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnContinuer.Location = New System.Drawing.Point(544, 411)
        Me.BtnContinuer.Name = "BtnContinuer"
        Me.BtnContinuer.Size = New System.Drawing.Size(80, 26)
        Me.BtnContinuer.TabIndex = 6
        Me.BtnContinuer.Text = "Valider"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Locale = New System.Globalization.CultureInfo("fr-FR")
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTableSelectionOperation})
        '
        'LblScenarioLance
        '
        Me.LblScenarioLance.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LblScenarioLance.Appearance.Options.UseForeColor = True
        Me.LblScenarioLance.Appearance.Options.UseTextOptions = True
        Me.LblScenarioLance.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LblScenarioLance.Location = New System.Drawing.Point(8, 353)
        Me.LblScenarioLance.Name = "LblScenarioLance"
        Me.LblScenarioLance.Size = New System.Drawing.Size(0, 13)
        Me.LblScenarioLance.TabIndex = 7
        '
        'GridControl1
        '
        Me.GridControl1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.GridControl1.DataMember = "Table1"
        Me.GridControl1.DataSource = Me.DataSet1
        Me.GridControl1.Location = New System.Drawing.Point(0, 68)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(722, 333)
        Me.GridControl1.TabIndex = 8
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCoche, Me.colServeurBancaire, Me.GridColumn1, Me.colNomduFichier, Me.colInfos})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'colCoche
        '
        Me.colCoche.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colCoche.FieldName = "Coche"
        Me.colCoche.Name = "colCoche"
        Me.colCoche.OptionsColumn.ShowCaption = False
        Me.colCoche.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.colCoche.Visible = True
        Me.colCoche.VisibleIndex = 0
        Me.colCoche.Width = 34
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'colServeurBancaire
        '
        Me.colServeurBancaire.FieldName = "Serveur Bancaire"
        Me.colServeurBancaire.Name = "colServeurBancaire"
        Me.colServeurBancaire.OptionsColumn.AllowEdit = False
        Me.colServeurBancaire.Width = 170
        '
        'GridColumn1
        '
        Me.GridColumn1.FieldName = "Nom de l'opération"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Width = 170
        '
        'colNomduFichier
        '
        Me.colNomduFichier.FieldName = "Nom du Fichier"
        Me.colNomduFichier.Name = "colNomduFichier"
        Me.colNomduFichier.OptionsColumn.AllowEdit = False
        Me.colNomduFichier.Visible = True
        Me.colNomduFichier.VisibleIndex = 1
        Me.colNomduFichier.Width = 170
        '
        'colInfos
        '
        Me.colInfos.FieldName = "Infos"
        Me.colInfos.Name = "colInfos"
        Me.colInfos.OptionsColumn.AllowEdit = False
        Me.colInfos.Visible = True
        Me.colInfos.VisibleIndex = 2
        Me.colInfos.Width = 174
        '
        'LblOperation
        '
        Me.LblOperation.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOperation.Appearance.Options.UseForeColor = True
        Me.LblOperation.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOperation.Location = New System.Drawing.Point(12, 12)
        Me.LblOperation.Name = "LblOperation"
        Me.LblOperation.Size = New System.Drawing.Size(96, 13)
        Me.LblOperation.TabIndex = 111
        Me.LblOperation.Text = "Nom de l'opération :"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelControl1.Location = New System.Drawing.Point(12, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl1.TabIndex = 112
        Me.LabelControl1.Text = "Nom du serveur :"
        '
        'TxtOperation
        '
        Me.TxtOperation.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtOperation.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtOperation.Appearance.Options.UseFont = True
        Me.TxtOperation.Appearance.Options.UseForeColor = True
        Me.TxtOperation.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtOperation.Location = New System.Drawing.Point(114, 12)
        Me.TxtOperation.Name = "TxtOperation"
        Me.TxtOperation.Size = New System.Drawing.Size(56, 13)
        Me.TxtOperation.TabIndex = 113
        Me.TxtOperation.Text = "Opération"
        '
        'TxtServeur
        '
        Me.TxtServeur.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtServeur.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtServeur.Appearance.Options.UseFont = True
        Me.TxtServeur.Appearance.Options.UseForeColor = True
        Me.TxtServeur.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtServeur.Location = New System.Drawing.Point(114, 36)
        Me.TxtServeur.Name = "TxtServeur"
        Me.TxtServeur.Size = New System.Drawing.Size(45, 13)
        Me.TxtServeur.TabIndex = 114
        Me.TxtServeur.Text = "Serveur"
        '
        'FrmSelectionFichier
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(722, 446)
        Me.Controls.Add(Me.TxtServeur)
        Me.Controls.Add(Me.TxtOperation)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.LblOperation)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.LblScenarioLance)
        Me.Controls.Add(Me.BtnContinuer)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelectionFichier"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sélection des fichiers à envoyer"
        CType(Me.DataTableSelectionOperation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnContinuer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataTableSelectionOperation As System.Data.DataTable
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCoche As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colServeurBancaire As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNomduFichier As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInfos As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LblScenarioLance As DevExpress.XtraEditors.LabelControl
    Public WithEvents LblOperation As DevExpress.XtraEditors.LabelControl
    Public WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Public WithEvents TxtOperation As DevExpress.XtraEditors.LabelControl
    Public WithEvents TxtServeur As DevExpress.XtraEditors.LabelControl
End Class
