<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectionOperation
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

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Globalization", "CA1306", MessageId:="WindowsApplication1.FrmSelectionOperation.#InitializeComponent()")> _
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
        Me.CheckEditToutSelectionnerDeselectionner = New DevExpress.XtraEditors.CheckEdit
        CType(Me.DataTableSelectionOperation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditToutSelectionnerDeselectionner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BtnAnnuler.Location = New System.Drawing.Point(687, 411)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(72, 26)
        Me.BtnAnnuler.TabIndex = 5
        Me.BtnAnnuler.Text = "Annuler"
        '
        'BtnContinuer
        '
        Me.BtnContinuer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnContinuer.Location = New System.Drawing.Point(591, 411)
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
        Me.GridControl1.DataMember = "Table1"
        Me.GridControl1.DataSource = Me.DataSet1
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(769, 401)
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
        Me.colCoche.Width = 36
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
        Me.colServeurBancaire.Visible = True
        Me.colServeurBancaire.VisibleIndex = 1
        Me.colServeurBancaire.Width = 170
        '
        'GridColumn1
        '
        Me.GridColumn1.FieldName = "Nom de l'opération"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        Me.GridColumn1.Width = 170
        '
        'colNomduFichier
        '
        Me.colNomduFichier.FieldName = "Nom du Fichier"
        Me.colNomduFichier.Name = "colNomduFichier"
        Me.colNomduFichier.OptionsColumn.AllowEdit = False
        Me.colNomduFichier.Visible = True
        Me.colNomduFichier.VisibleIndex = 3
        Me.colNomduFichier.Width = 170
        '
        'colInfos
        '
        Me.colInfos.FieldName = "Infos"
        Me.colInfos.Name = "colInfos"
        Me.colInfos.OptionsColumn.AllowEdit = False
        Me.colInfos.Visible = True
        Me.colInfos.VisibleIndex = 4
        Me.colInfos.Width = 174
        '
        'CheckEditToutSelectionnerDeselectionner
        '
        Me.CheckEditToutSelectionnerDeselectionner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckEditToutSelectionnerDeselectionner.EditValue = True
        Me.CheckEditToutSelectionnerDeselectionner.Location = New System.Drawing.Point(6, 415)
        Me.CheckEditToutSelectionnerDeselectionner.Name = "CheckEditToutSelectionnerDeselectionner"
        Me.CheckEditToutSelectionnerDeselectionner.Properties.Caption = "Tout sélectionner/déselectionner"
        Me.CheckEditToutSelectionnerDeselectionner.Size = New System.Drawing.Size(189, 19)
        Me.CheckEditToutSelectionnerDeselectionner.TabIndex = 117
        '
        'FrmSelectionOperation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(769, 446)
        Me.Controls.Add(Me.CheckEditToutSelectionnerDeselectionner)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.LblScenarioLance)
        Me.Controls.Add(Me.BtnContinuer)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelectionOperation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selection des opérations à exécuter"
        CType(Me.DataTableSelectionOperation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditToutSelectionnerDeselectionner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnContinuer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DataSet1 As DataSet
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
    Friend WithEvents DataColumn3 As DataColumn
    Friend WithEvents DataColumn4 As DataColumn
    Friend WithEvents DataTableSelectionOperation As DataTable
    Friend WithEvents DataColumn5 As DataColumn
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCoche As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colServeurBancaire As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNomduFichier As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInfos As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents CheckEditToutSelectionnerDeselectionner As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LblScenarioLance As DevExpress.XtraEditors.LabelControl
End Class
