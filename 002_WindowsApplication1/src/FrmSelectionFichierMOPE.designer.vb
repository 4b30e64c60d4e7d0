<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectionFichierMOPE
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
    Friend WithEvents CheckEditToutSelectionnerDeselectionner As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents colCompteEmetteur As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMontant As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents ceAfficherDetail As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents colSociete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Me.DataTableSelectionOperation = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn6 = New System.Data.DataColumn
        Me.DataColumn7 = New System.Data.DataColumn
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
        Me.colCompteEmetteur = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMontant = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSociete = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CheckEditToutSelectionnerDeselectionner = New DevExpress.XtraEditors.CheckEdit
        Me.ceAfficherDetail = New DevExpress.XtraEditors.CheckEdit
        CType(Me.DataTableSelectionOperation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditToutSelectionnerDeselectionner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceAfficherDetail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataTableSelectionOperation
        '
        Me.DataTableSelectionOperation.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn4, Me.DataColumn5, Me.DataColumn2, Me.DataColumn3, Me.DataColumn6, Me.DataColumn7})
        Me.DataTableSelectionOperation.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "Coche"
        Me.DataColumn1.DataType = GetType(Boolean)
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "Nom du Fichier"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "Infos"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "MONTANT"
        Me.DataColumn2.DataType = GetType(Decimal)
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "TYPE"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "COMPTE"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "SOC_NOM"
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
        Me.GridControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControl1.DataMember = "Table1"
        Me.GridControl1.DataSource = Me.DataSet1
        GridLevelNode1.RelationName = "Level1"
        Me.GridControl1.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.GridControl1.Location = New System.Drawing.Point(0, 37)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(722, 364)
        Me.GridControl1.TabIndex = 8
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCoche, Me.colServeurBancaire, Me.GridColumn1, Me.colNomduFichier, Me.colInfos, Me.colCompteEmetteur, Me.colMontant, Me.colType, Me.colSociete})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'colCoche
        '
        Me.colCoche.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colCoche.FieldName = "Coche"
        Me.colCoche.MaxWidth = 51
        Me.colCoche.Name = "colCoche"
        Me.colCoche.OptionsColumn.ShowCaption = False
        Me.colCoche.OptionsFilter.AllowFilter = False
        Me.colCoche.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.colCoche.Visible = True
        Me.colCoche.VisibleIndex = 0
        Me.colCoche.Width = 46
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
        Me.colNomduFichier.OptionsFilter.AllowFilter = False
        Me.colNomduFichier.Visible = True
        Me.colNomduFichier.VisibleIndex = 1
        Me.colNomduFichier.Width = 238
        '
        'colInfos
        '
        Me.colInfos.FieldName = "Infos"
        Me.colInfos.Name = "colInfos"
        Me.colInfos.OptionsColumn.AllowEdit = False
        Me.colInfos.Width = 66
        '
        'colCompteEmetteur
        '
        Me.colCompteEmetteur.Caption = "Compte émetteur"
        Me.colCompteEmetteur.FieldName = "COMPTE"
        Me.colCompteEmetteur.Name = "colCompteEmetteur"
        Me.colCompteEmetteur.OptionsColumn.AllowEdit = False
        Me.colCompteEmetteur.OptionsFilter.AllowFilter = False
        Me.colCompteEmetteur.Visible = True
        Me.colCompteEmetteur.VisibleIndex = 4
        Me.colCompteEmetteur.Width = 118
        '
        'colMontant
        '
        Me.colMontant.Caption = "Montant"
        Me.colMontant.DisplayFormat.FormatString = "### ### ### ##0.00"
        Me.colMontant.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colMontant.FieldName = "MONTANT"
        Me.colMontant.Name = "colMontant"
        Me.colMontant.OptionsColumn.AllowEdit = False
        Me.colMontant.OptionsFilter.AllowFilter = False
        Me.colMontant.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.colMontant.Visible = True
        Me.colMontant.VisibleIndex = 5
        Me.colMontant.Width = 132
        '
        'colType
        '
        Me.colType.Caption = "Type"
        Me.colType.FieldName = "TYPE"
        Me.colType.Name = "colType"
        Me.colType.OptionsColumn.AllowEdit = False
        Me.colType.OptionsFilter.AllowFilter = False
        Me.colType.Visible = True
        Me.colType.VisibleIndex = 2
        Me.colType.Width = 102
        '
        'colSociete
        '
        Me.colSociete.Caption = "Société"
        Me.colSociete.FieldName = "SOC_NOM"
        Me.colSociete.Name = "colSociete"
        Me.colSociete.OptionsColumn.AllowEdit = False
        Me.colSociete.OptionsFilter.AllowAutoFilter = False
        Me.colSociete.OptionsFilter.AllowFilter = False
        Me.colSociete.Visible = True
        Me.colSociete.VisibleIndex = 3
        Me.colSociete.Width = 82
        '
        'CheckEditToutSelectionnerDeselectionner
        '
        Me.CheckEditToutSelectionnerDeselectionner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckEditToutSelectionnerDeselectionner.EditValue = True
        Me.CheckEditToutSelectionnerDeselectionner.Location = New System.Drawing.Point(28, 415)
        Me.CheckEditToutSelectionnerDeselectionner.Name = "CheckEditToutSelectionnerDeselectionner"
        Me.CheckEditToutSelectionnerDeselectionner.Properties.Caption = "Tout sélectionner/déselectionner"
        Me.CheckEditToutSelectionnerDeselectionner.Size = New System.Drawing.Size(189, 19)
        Me.CheckEditToutSelectionnerDeselectionner.TabIndex = 116
        '
        'ceAfficherDetail
        '
        Me.ceAfficherDetail.EditValue = True
        Me.ceAfficherDetail.Location = New System.Drawing.Point(6, 12)
        Me.ceAfficherDetail.Name = "ceAfficherDetail"
        Me.ceAfficherDetail.Properties.Caption = "Afficher les détails des fichiers"
        Me.ceAfficherDetail.Size = New System.Drawing.Size(281, 19)
        Me.ceAfficherDetail.TabIndex = 117
        '
        'FrmSelectionFichierMOPE
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(722, 446)
        Me.Controls.Add(Me.ceAfficherDetail)
        Me.Controls.Add(Me.CheckEditToutSelectionnerDeselectionner)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.LblScenarioLance)
        Me.Controls.Add(Me.BtnContinuer)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmSelectionFichierMOPE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sélection des fichiers à envoyer"
        CType(Me.DataTableSelectionOperation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditToutSelectionnerDeselectionner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceAfficherDetail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnAnnuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnContinuer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataColumn1 As System.Data.DataColumn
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
End Class
