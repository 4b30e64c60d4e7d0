' Shows the caller's file list in a grid, lets the user tick which files to send, and hands the
' ticked ones back in ListeSelectionFichier with DialogResult OK. Load translates the captions,
' reads the detail preference from BPEuro.ini and builds the grid, where every row starts ticked.
' The detail checkbox saves its state to the ini file and rebuilds the grid, which resets all
' ticks. Valider finds each file's row by file name and keeps the file when that row is ticked.
Imports TurboDLL
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Public Class FrmSelectionFichierMOPE
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Files supplied by the caller; the grid rows are built from this list in its order, and
    ''' Valider filters it.
    ''' </summary>
    Private ListeFichiers As New Communication.Liste_Fichier
    ''' <summary>
    ''' Filled only by Valider with the files whose row is ticked; the caller reads it once the
    ''' dialog returns OK.
    ''' </summary>
    Public ListeSelectionFichier As New Communication.Liste_Fichier
    ''' <summary>
    ''' Stays True until Load has built the grid, so loading the saved preference into
    ''' ceAfficherDetail neither writes it back nor rebuilds the grid a second time.
    ''' </summary>
    Private blnInit As Boolean = True
    Sub New(ByRef _ListeFichier As Communication.Liste_Fichier, Optional ByVal Titre As String = "Sélection des fichiers à envoyer")


        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        Me.Icon = General.IconeSuiteEntreprise

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Me.Text = Titre

        'Récupération de la liste des fichiers contenus dans le répertoire.
        ListeFichiers = _ListeFichier
    End Sub
    ''' <summary>
    ''' Created in Load; reads and saves the detail preference under the Transmission section.
    ''' </summary>
    Private BPEuro As TurboDLL.GestionDesFichiersIni.GestionFichierIni = Nothing

    Private Sub FrmSelectionFichierMOPE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = TurboDLL.General.Traduire("Sélection des fichiers à envoyer")
        ceAfficherDetail.Properties.Caption = TurboDLL.General.Traduire("Afficher les détails des fichiers")
        CheckEditToutSelectionnerDeselectionner.Properties.Caption = TurboDLL.General.Traduire("Tout sélectionner/déselectionner")
        colSociete.Caption = TurboDLL.General.Traduire("Société")
        colMontant.Caption = TurboDLL.General.Traduire("Montant")
        colCompteEmetteur.Caption = TurboDLL.General.Traduire("Compte émetteur")
        BtnContinuer.Text = TurboDLL.General.Traduire("Valider")
        BtnAnnuler.Text = TurboDLL.General.Traduire("Annuler")

        BPEuro = New GestionDesFichiersIni.GestionFichierIni(My.Application.Info.DirectoryPath & "\BPEuro.ini")
        ' Falls back to "True" when the key is absent, so details are shown by default; the string
        ' is converted to Boolean by Visual Basic.
        ceAfficherDetail.Checked = BPEuro.LireINI("Transmission", "AfficherDetailSelection", "True")

        RemplirGrille()
        blnInit = False
    End Sub

    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click
        Me.Close()
    End Sub

    Private Sub BtnContinuer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContinuer.Click
        For Each Fichier As Communication.Fichier In ListeFichiers
            ' Single quotes are doubled so that a name such as O'Brien.txt becomes 'O''Brien.txt'
            ' and the filter expression stays valid; the first matching row decides.
            If DataTableSelectionOperation.Select("[Nom du Fichier] = '" & Replace(Fichier.Value, "'", "''") & "'")(0)("Coche") = True Then
                'Enregistrement du fichier sélectionné.
                ListeSelectionFichier.Add(Fichier)
            End If
        Next

        ' Setting DialogResult closes a dialog shown with ShowDialog and reports OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub RepositoryItemCheckEdit1_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles RepositoryItemCheckEdit1.EditValueChanging
        ' Refuses the change when the focused row's Infos text equals the translated message,
        ' ignoring case, and the sending setting returns 0; otherwise it writes the new value to
        ' the row at once so the MouseUp handler sees it.
        If Not GridView1.GetFocusedRowCellValue("Infos") Is Nothing AndAlso GridView1.GetFocusedRowCellValue("Infos").ToString.ToLower = Traduire("Nombre de signatures insuffisant").ToLower AndAlso ParapheurValideur.Parapheur_fct_RecupParametrageEnvoiModeT = 0 Then
            XtraMessageBox.Show(Traduire("L'envoi de flux insuffisamment signé est interdit."), Traduire("Controle du nombre de signature"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
        Else
            GridView1.SetFocusedRowCellValue("Coche", e.NewValue)
        End If
    End Sub

    Private Sub RepositoryItemCheckEdit1_MouseUp(sender As Object, e As MouseEventArgs) Handles RepositoryItemCheckEdit1.MouseUp
        Dim _Check As Boolean = False
        ' Valider is enabled only if at least one row is ticked, e.g. unticking the last ticked
        ' row disables it.
        For T_Ligne As Integer = 0 To Me.DataSet1.Tables(0).Rows.Count - 1
            If Me.DataSet1.Tables(0).Rows(T_Ligne)("Coche") = True Then
                _Check = True
            End If
        Next

        Me.BtnContinuer.Enabled = _Check
    End Sub

    Private Sub CheckEditToutSelectionnerDeselectionner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditToutSelectionnerDeselectionner.CheckedChanged
        ' Every row takes the master box state, so Valider is enabled exactly when the master box
        ' is checked.
        For Each Ligne As DataRow In DataTableSelectionOperation.Rows
            Ligne("Coche") = CheckEditToutSelectionnerDeselectionner.Checked
        Next
        Me.BtnContinuer.Enabled = CheckEditToutSelectionnerDeselectionner.Checked
    End Sub

    Private Sub ceAfficherDetail_CheckedChanged(sender As Object, e As EventArgs) Handles ceAfficherDetail.CheckedChanged
        ' Ignored while Load sets the saved value.
        If blnInit Then Exit Sub

        ' Saves the choice first, then rebuilds the grid; the rebuild ticks every row again.
        BPEuro.EcrireINI("Transmission", "AfficherDetailSelection", ceAfficherDetail.Checked)
        RemplirGrille()
    End Sub

    Public Sub RemplirGrille()
        ' Valider is re-enabled because every rebuilt row starts ticked.
        DataTableSelectionOperation.Rows.Clear()
        Me.BtnContinuer.Enabled = True

        For Each Fichier As Communication.Fichier In ListeFichiers
            Dim R As DataRow = DataTableSelectionOperation.NewRow
            R("Coche") = True
            R("Nom du Fichier") = Fichier.Value

            If ceAfficherDetail.Checked Then
                ' Each file is read through CLSContenuFichier only when details are shown;
                ' otherwise COMPTE, MONTANT, TYPE and SOC_NOM stay unset.
                Dim CF As New TurboDLL.CLSContenuFichier(Fichier.Value, False, True, False)
                R("COMPTE") = CF.Compte_Emetteur.Libelle_Compte
                R("MONTANT") = CF.Montant_Global.Value
                R("TYPE") = CF.Type_Fichier_Complet
                R("SOC_NOM") = CF.Compte_Emetteur.Societe_Nom
            End If

            R("Infos") = ""

            DataTableSelectionOperation.Rows.Add(R)
            GridControl1.DataSource = DataTableSelectionOperation
        Next

        ' The four detail columns follow the same checkbox as the data filled above.
        colCompteEmetteur.Visible = ceAfficherDetail.Checked
        colMontant.Visible = ceAfficherDetail.Checked
        colType.Visible = ceAfficherDetail.Checked
        colSociete.Visible = ceAfficherDetail.Checked

    End Sub
End Class
