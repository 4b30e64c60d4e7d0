' Shows the operations of a scenario before it runs, each with a tick state and a reason text, and
' lets the user choose which ones to execute. The load handler fills the grid through
' RemplissageListeOperation, whose result enables Continuer, and warns when the scenario was
' already launched today. Tick edits, the select-all box and the fill all set Continuer to enabled
' only while at least one row is ticked. Continuer records the launch time, then removes the
' unticked operations from the shared DataTableSce_Ope. In automatic mode the load handler clicks
' Continuer or Annuler itself.
Imports TurboDLL
Imports DevExpress.XtraEditors

Public Class FrmSelectionOperation

    Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Icon = General.IconeSuiteEntreprise

    End Sub

    ''' <summary>
    ''' Fills the list before any other step, because the automatic-mode branch at the end reads the
    ''' Continuer state that this fill sets.
    ''' </summary>
    Private Sub FrmSelectionOperation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---![BP]---
        Dim bEnable As Boolean = False

        Me.Text = Traduire("Selection des opérations à exécuter")

        Me.CheckEditToutSelectionnerDeselectionner.Properties.Caption = Traduire("Tout sélectionner/déselectionner")
        Me.BtnContinuer.Text = Traduire("Valider")
        Me.BtnAnnuler.Text = Traduire("Annuler")

        bEnable = RemplissageListeOperation()
        BtnContinuer.Enabled = bEnable

        ' The scenario is taken from the first row of DataTableSce_Ope, so all of its rows are
        ' expected to belong to one scenario.
        Dim sSQL As String = "SELECT SCENARIO.NOM_SCENARIO, SCENARIO.DATE_LAST_LANCE FROM SCENARIO WHERE ID_SCENARIO =" & Acces_Donnees.DataTableSce_Ope.Rows(0).Item("ID_SCENARIO") & ";"
        Dim sList As DataTable = BaseDeDonnees.RecupererDonneesBase(sSQL, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule)
        If sList.Rows.Count > 0 Then
            If Not sList.Rows(0).Item("DATE_LAST_LANCE") Is System.DBNull.Value Then
                Dim LastRun As DateTime = CType(sList.Rows(0).Item("DATE_LAST_LANCE"), DateTime)
                Dim ScenarioName As String = CType(sList.Rows(0).Item("NOM_SCENARIO"), String)

                ' Only the date parts are compared. A launch at 09:00 today gives the warning, but
                ' a launch at 23:59 yesterday does not. A null DATE_LAST_LANCE never gives the
                ' warning.
                If LastRun.Date = Now.Date Then
                    Me.LblScenarioLance.Text = Traduire("Attention : le scénario") & " " & ScenarioName & " " & Traduire("a déjà été lancé aujourd'hui.")
                End If

            End If

        End If

        '---[BP]---
        If General.GMode_automatique Then

            ' A disabled Continuer means no row came out ticked, so nothing could be transmitted.
            ' The refusal is logged under the scenario name.
            If Not BtnContinuer.Enabled Then
                Dim sBuf As String = Traduire("Annulation de la demande d'execution automatique du scénario") & " "
                sBuf = sBuf & sList.Rows(0).Item("NOM_SCENARIO") & " "
                sBuf = sBuf & Traduire("car aucune opération n'a pu faire l'objet d'une télétransmission")

                Ecrit_Journal(sBuf)

                ' PerformClick runs BtnAnnuler_Click, which closes the form without recording
                ' anything.
                BtnAnnuler.PerformClick()

                Exit Sub

            Else

                ' Goes through the same handler as a manual click, so the launch date is recorded
                ' and the DialogResult is OK.
                BtnContinuer.PerformClick()

            End If

        End If

    End Sub

    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds one grid row for each DataTableSce_Ope row, in the same order. Column 0 holds the
    ''' default tick, columns 1 to 3 hold the server, operation and file names, and column 4 holds
    ''' the reason shown to the user. Returns True when at least one row of the first DataSet1 table
    ''' is ticked.
    ''' </summary>
    Public Function RemplissageListeOperation() As Boolean
        Dim DataTableListeOperation As DataTable
        Dim sSql As String
        Dim intPredicteur As Integer
        Dim NewLigne As System.Data.DataRow
        Dim strFichierFinal As String

        DataTableSce_Ope.BeginLoadData()

        For intPredicteur = 0 To DataTableSce_Ope.Rows.Count - 1
            ' Joins the operation to its server. Only the first returned row is used.
            sSql = "SELECT SERVEUR.NOM_Serveur, OPERATION.NOM_OPERATION, OPERATION.NOM_FICHIER, OPERATION.SENS_TRANSFERT, OPERATION.SEQUENCE AS Sequence FROM OPERATION, SERVEUR WHERE OPERATION.ID_OPERATION =" _
                & DataTableSce_Ope.Rows(intPredicteur).Item("ID_Operation") _
                & " AND " & "Serveur.ID_Serveur = " _
                & "OPERATION.ID_Serveur" _
                & ";"
            DataTableListeOperation = BaseDeDonnees.RecupererDonneesBase(sSql, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule)

            NewLigne = DataTableSelectionOperation.NewRow()

            ' The comparison ignores case. "A" is checked as an outgoing file that must already
            ' exist, and "R" as an incoming extract that must not exist yet.
            Select Case DataTableListeOperation.Rows(0).Item("SENS_TRANSFERT").ToString.ToUpper
                Case "A"
                    ' Starts as unticked with "Fichier Absent". That state stays when the folder
                    ' is missing or when no matching file passes the extension filter.
                    strFichierFinal = Traitement_Nom_Fichier(DataTableListeOperation.Rows(0).Item("Nom_Fichier"), DataTableListeOperation.Rows(0).Item("Sequence"))
                    NewLigne(0) = False
                    NewLigne(4) = "Fichier Absent"
                    Dim fichier As String
                    If IO.Directory.Exists(IO.Path.GetDirectoryName(strFichierFinal)) Then
                    ' The file name part of the final name is used as a search pattern in its
                    ' folder.
                    For Each fichier In IO.Directory.GetFiles(IO.Path.GetDirectoryName(strFichierFinal), IO.Path.GetFileName(strFichierFinal))
                        ' The comparison ignores case, so .BAK and .SIG are skipped in any
                        ' case.
                        If (IO.Path.GetExtension(fichier).ToUpper <> ".BAK") AndAlso (IO.Path.GetExtension(fichier).ToUpper <> ".SIG") Then
                            ' A file that is already being sent under gintIDEXE stays unticked,
                            ' whatever its signatures.
                            If IsFichierDejaEnEnvoi(fichier, gintIDEXE) Then
                                NewLigne(0) = False
                                NewLigne(4) = Traduire("Fichier déjà en cours de traitement")
                            Else
                                ' When the signature module is active, the tick depends on
                                ' VerifNbSignatures. That check is built from the raw Nom_Fichier
                                ' column, not from the resolved path. When the module is inactive,
                                ' the file is ticked.
                                If ParapheurValideur.Parapheur_fct_Parapheur_Active Then
                                    Dim Parapheur As New ParapheurValideur.ClassParapheurValideur(DataTableListeOperation.Rows(0).Item("Nom_Fichier"))

                                    If Parapheur.VerifNbSignatures Then
                                        NewLigne(0) = True
                                        NewLigne(4) = ""
                                    Else
                                        NewLigne(0) = False
                                        NewLigne(4) = Traduire("Nombre de signatures insuffisant")
                                    End If
                                Else
                                    NewLigne(0) = True
                                    NewLigne(4) = ""
                                End If

                            End If
                            ' The first file that passes the extension filter decides the row. Any
                            ' later matches are ignored.
                            Exit For
                        End If
                    Next
                    End If

                ' Dir returning a non-empty name means the extract already exists. The row is then
                ' left unticked so it is not overwritten.
                Case "R"
                    'Recherche si l'extrait existe déjà
                    If Dir(Traitement_Nom_Fichier(DataTableListeOperation.Rows(0).Item("Nom_Fichier"), DataTableListeOperation.Rows(0).Item("Sequence"))) <> "" Then
                        NewLigne(0) = False
                        NewLigne(4) = Traduire("Extrait déjà présent")
                    Else
                        ' When the row is ticked here, column 4 is left unset.
                        If IsFichierDejaEnEnvoi(Traitement_Nom_Fichier(DataTableListeOperation.Rows(0).Item("Nom_Fichier"), DataTableListeOperation.Rows(0).Item("Sequence")), gintIDEXE) Then
                            NewLigne(0) = False
                            NewLigne(4) = Traduire("Extrait déjà en cours de traitement")
                        Else
                            NewLigne(0) = True
                        End If
                    End If
                ' Any other direction gives an unticked row with no reason text.
                Case Else
                    NewLigne(0) = False
            End Select
            NewLigne(1) = DataTableListeOperation.Rows(0).Item("Nom_Serveur")
            NewLigne(2) = DataTableListeOperation.Rows(0).Item("Nom_Operation")
            NewLigne(3) = DataTableListeOperation.Rows(0).Item("Nom_Fichier")
            DataTableSelectionOperation.Rows.Add(NewLigne)
        Next
        DataTableSce_Ope.EndLoadData()

        'Teste si au moins une case cochée pour renvoyer le résultat pour l'etat actif du bouton "Continuer"
        For intPredicteur = 0 To Me.DataSet1.Tables(0).Rows.Count - 1
            ' The loop returns as soon as it finds the first ticked row.
            If Me.DataSet1.Tables(0).Rows(intPredicteur).Item("Coche") = True Then
                Return True
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Saves the launch time, then removes from DataTableSce_Ope every operation whose grid row is
    ''' unticked. The deletion matches the two tables by row index, so it relies on the grid rows
    ''' lying in the same order as DataTableSce_Ope.
    ''' </summary>
    Public Sub EnregistrementListeOperation()
        '---[BP]---
        'Met à jour les informations de la dernière execution pour le scénario
        Dim sSql As String = Nothing
        ' When the transmission module's database name is listed in glstBddSql, the update runs
        ' through BaseDeDonnees with CURRENT_TIMESTAMP. Otherwise it runs through
        ' General.ExecuterRequete with NOW.
        If Not BaseDeDonnees.glstBddSql Is Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            sSql = "UPDATE SCENARIO SET DATE_LAST_LANCE=CURRENT_TIMESTAMP WHERE ID_SCENARIO=" & Acces_Donnees.DataTableSce_Ope.Rows(0).Item("ID_SCENARIO") & ";"
            BaseDeDonnees.ExecuterRequete(sSql, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True)
        Else
            sSql = "UPDATE SCENARIO SET DATE_LAST_LANCE=NOW WHERE ID_SCENARIO=" & Acces_Donnees.DataTableSce_Ope.Rows(0).Item("ID_SCENARIO") & ";"
            General.ExecuterRequete(sSql, "")
        End If
        'Delete les lignes non cochées
        For intPredicteur As Integer = 0 To Me.DataTableSelectionOperation.Rows.Count - 1
            ' Grid row 2 unticked deletes DataTableSce_Ope row 2.
            If Me.DataTableSelectionOperation.Rows(intPredicteur).Item("Coche") = False Then
                Acces_Donnees.DataTableSce_Ope.Rows(intPredicteur).Delete()
            End If
        Next
        ' Commits the deletions, so later readers of DataTableSce_Ope see only the selected
        ' operations.
        Acces_Donnees.DataTableSce_Ope.AcceptChanges()
    End Sub


    ''' <summary>
    ''' Saving happens before DialogResult is set, so the caller sees OK only after the scenario has
    ''' been updated.
    ''' </summary>
    Private Sub BtnContinuer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContinuer.Click
        EnregistrementListeOperation()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The change is refused in both directions for an insufficiently signed row when
    ''' Parapheur_fct_RecupParametrageEnvoiModeT returns 0. The match on the reason text ignores
    ''' case.
    ''' </summary>
    Private Sub RepositoryItemCheckEdit1_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles RepositoryItemCheckEdit1.EditValueChanging

        If Not GridView1.GetFocusedRowCellValue("Infos") Is Nothing Then
            If GridView1.GetFocusedRowCellValue("Infos").ToString.ToLower = Traduire("Nombre de signatures insuffisant").ToLower _
             AndAlso ParapheurValideur.Parapheur_fct_RecupParametrageEnvoiModeT() = 0 Then

                XtraMessageBox.Show(Traduire("L'envoi de flux insuffisamment signé est interdit."), Traduire("Controle du nombre de signature"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' The value is written to the row before the editor commits it, so the recount below
        ' already sees the new tick.
        GridView1.SetFocusedRowCellValue("Coche", e.NewValue)
        ' The MouseUp handler does not read its event arguments, so passing Nothing is enough to
        ' recount.
        RepositoryItemCheckEdit1_MouseUp(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Enabled becomes True if any row of the first DataSet1 table is ticked. With no rows, it
    ''' becomes False.
    ''' </summary>
    Private Sub RepositoryItemCheckEdit1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RepositoryItemCheckEdit1.MouseUp
        Dim bEnable As Boolean = False

        For i As Integer = 0 To Me.DataSet1.Tables(0).Rows.Count - 1
            If Me.DataSet1.Tables(0).Rows(i).Item("Coche") = True Then
                bEnable = True
            End If
        Next

        BtnContinuer.Enabled = bEnable

    End Sub

    Private Sub CheckEditToutSelectionnerDeselectionner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditToutSelectionnerDeselectionner.CheckedChanged
        ' This writes to the table directly, so the EditValueChanging check does not run for these
        ' rows. Ticking all therefore leaves unticked the rows shown as absent or already in
        ' process, and those insufficiently signed when that check would refuse them.
        Dim bEnable As Boolean = False
        For Each NewLigne As DataRow In DataTableSelectionOperation.Rows
            Dim strInfos As String = NewLigne("Infos").ToString
            ' Unticking always applies to every row. With Checked False, the inner test is False,
            ' so Not makes it True and every row gets False. With Checked True, a row whose reason
            ' is "Fichier Absent" fails the test and keeps its previous tick.
            If Not (CheckEditToutSelectionnerDeselectionner.Checked AndAlso (strInfos = "Fichier Absent" OrElse strInfos = Traduire("Fichier déjà en cours de traitement") _
             OrElse (strInfos.ToLower = Traduire("Nombre de signatures insuffisant").ToLower AndAlso ParapheurValideur.Parapheur_fct_RecupParametrageEnvoiModeT() = 0))) Then
                NewLigne("Coche") = CheckEditToutSelectionnerDeselectionner.Checked
            End If
            ' The button state is worked out from the ticks as they stand after the update,
            ' including rows that were skipped.
            If NewLigne("Coche") = True Then bEnable = True
        Next
        BtnContinuer.Enabled = bEnable
    End Sub

End Class
