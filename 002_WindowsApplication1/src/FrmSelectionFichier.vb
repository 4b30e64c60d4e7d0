' Lists the files matching the operation's file name, pre-ticks those that can be processed, and
' hands the ticked paths back to the caller. Load translates the labels, looks up the server name
' and builds one grid row per matching file, with a tick and a reason chosen by transfer
' direction. The check-box handlers keep a rule about signatures and keep Continue enabled only
' while at least one row is ticked. Continue fills ListeFichiers and sets DialogResult to OK, so
' the caller should read the list only after an OK result. In automatic mode, Load clicks Continue
' or Cancel itself.
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports TurboDLL

Public Class FrmSelectionFichier
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Déclaration Variables"
    ''' <summary>
    ''' Caller's operation row, read for Nom_Operation, ID_Serveur, Nom_Fichier, SENS_TRANSFERT and
    ''' Sequence.
    ''' </summary>
    Dim Operation As DataRow
    ''' <summary>
    ''' Filled only by BtnContinuer_Click and never cleared here.
    ''' </summary>
    Public ListeFichiers As New List(Of String)
#End Region

''' <summary>
''' Although passed ByRef, the row is only stored and read, never replaced.
''' </summary>
Public Sub New(ByRef _Operation As DataRow)
        ' Cet appel est requis par le concepteur Windows Forms.
        InitializeComponent()
        Icon = General.IconeSuiteEntreprise

        Operation = _Operation
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub


#Region "Initialisation"
    Private Sub FrmSelectionOperation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = TurboDLL.General.Traduire("Sélection des fichiers à envoyer")
        TxtServeur.Text = TurboDLL.General.Traduire("Serveur")
        TxtOperation.Text = TurboDLL.General.Traduire("Opération")

        LabelControl1.Text = TurboDLL.General.Traduire("Nom du serveur :")
        LblOperation.Text = TurboDLL.General.Traduire("Nom de l'opération :")
        BtnContinuer.Text = TurboDLL.General.Traduire("Valider")
        BtnAnnuler.Text = TurboDLL.General.Traduire("Annuler")

        'Infos Opérations
        TxtOperation.Text = Operation("Nom_Operation")

        Dim Str_Select_Serveur As String
        Dim TTable As DataTable
        ' The ID is joined into the SQL through CLng, so a non-numeric ID_Serveur throws before
        ' any query runs.
        Str_Select_Serveur = "SELECT Nom_Serveur FROM SERVEUR WHERE SERVEUR.ID_SERVEUR =" & CLng(Operation("ID_Serveur")) & " "
        TTable = BaseDeDonnees.RecupererDonneesBase(Str_Select_Serveur, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule(), True, Nothing, -1, Nothing, Nothing)

        ' Assumes the server exists, because an empty result makes Rows(0) throw.
        TxtServeur.Text = TTable.Rows(0)("Nom_Serveur")

        Dim RowOperation As DataRow
        Dim fichiers As String()
        ' Nom_Fichier is split so that its file part acts as a search pattern, for example
        ' C:\in\*.xml matches every .xml file directly in C:\in and none in its subfolders.
        fichiers = Directory.GetFiles(Path.GetDirectoryName(Operation("Nom_Fichier")), Path.GetFileName(Operation("Nom_Fichier")), SearchOption.TopDirectoryOnly)
        For Each _Fichier As String In fichiers
            ' The double negative skips only .bak and .sig files, compared in lower case, and
            ' keeps every other extension.
            If Not (Path.GetExtension(_Fichier).ToLower <> ".bak" AndAlso Path.GetExtension(_Fichier).ToLower <> ".sig") Then
                Continue For
            End If
            If General.isLectureFichierAuthorisee(_Fichier) = False Then
                Continue For
            End If
            RowOperation = DataTableSelectionOperation.NewRow

            ' Only "A" (send) and "R" (receive) fill Coche and Infos; any other direction leaves
            ' the row unticked and Infos unset.
            Select Case Operation("SENS_TRANSFERT").ToString.ToUpper
                Case "A"
                    ' Dir returns an empty string when the name derived from the file and Sequence
                    ' does not exist, so a send is ticked only if that file is present.
                    If Dir(Communication.Traitement_Nom_Fichier(_Fichier, Operation("Sequence"))) <> "" Then
                        If ParapheurValideur.Parapheur_fct_Parapheur_Active() = True Then
                            Dim _ClassParapheurValideur As New ParapheurValideur.ClassParapheurValideur(_Fichier, Nothing)
                            With _ClassParapheurValideur
                                ' When signing is active, enough signatures are also required, and
                                ' the reason text written below is what the check-box handler
                                ' later matches to block ticking.
                                If .VerifNbSignatures(0, Nothing) Then
                                    RowOperation("Coche") = True
                                    RowOperation("Infos") = ""
                                Else
                                    RowOperation("Coche") = False
                                    RowOperation("Infos") = TurboDLL.General.Traduire("Nombre de signatures insuffisant")
                                End If
                            End With
                        Else
                            RowOperation("Coche") = True
                            RowOperation("Infos") = ""
                        End If
                    Else
                        RowOperation("Coche") = False
                        RowOperation("Infos") = TurboDLL.General.Traduire("Fichier Absent")

                    End If
                Case "R"
                    ' For a receive, an existing derived file means the extract is already there,
                    ' so the row is left unticked.
                    If Dir(Communication.Traitement_Nom_Fichier(_Fichier, Operation("Sequence"))) <> "" Then
                        RowOperation("Coche") = False
                        RowOperation("Infos") = TurboDLL.General.Traduire("Extrait déjà présent")
                    Else
                        ' Infos stays unset for a receive that can go ahead.
                        RowOperation("Coche") = True
                    End If
                Case Else
                    RowOperation("Coche") = False
            End Select
            RowOperation("Nom du Fichier") = _Fichier
            DataTableSelectionOperation.Rows.Add(RowOperation)

        Next
        Dim ContinuerActivable As Boolean = False
        ' Continue is enabled if any row of the first DataSet1 table is ticked, and stays disabled
        ' when no file matched.
        For i As Integer = 0 To DataSet1.Tables(0).Rows.Count - 1
            If DataSet1.Tables(0).Rows(i).Item("Coche") = True Then
                ContinuerActivable = True
            End If
        Next
        BtnContinuer.Enabled = ContinuerActivable

        ' In automatic mode nobody can choose, so with nothing ticked the cancellation is logged
        ' and the form closes, and otherwise the pre-ticked rows are sent.
        If General.GMode_automatique = True Then
            If ContinuerActivable = False Then
                Dim Novalue As String
                Novalue = TurboDLL.General.Traduire("Annulation de l'opération") & " " & Operation("Nom_Operation") & " " & TurboDLL.General.Traduire("car aucun fichier n'a pu faire l'objet d'une télétransmission")
                Communication.Ecrit_Journal(Novalue, False)
                Me.BtnAnnuler.PerformClick()
            Else
                Me.BtnContinuer.PerformClick()
            End If
        End If
    End Sub
#End Region

    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click
        Me.Close()
    End Sub

    Private Sub BtnContinuer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContinuer.Click
        ' The path is read by column index 3, not by the "Nom du Fichier" name, so reordering the
        ' table's columns changes what is returned.
        For i As Integer = 0 To DataTableSelectionOperation.Rows.Count - 1
            If DataTableSelectionOperation.Rows(i).Item("Coche") = True Then
                ListeFichiers.Add(DataTableSelectionOperation.Rows(i).Item(3))
            End If
        Next
        ' On a modal form, setting DialogResult also closes it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub


    Private Sub RepositoryItemCheckEdit1_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles RepositoryItemCheckEdit1.EditValueChanging
        ' Ticking is refused only when the focused row's Infos matches the translated
        ' insufficient-signatures text, ignoring case, and the send-mode setting returns 0. Any
        ' other change is written straight to the row, so the MouseUp recount sees it.
        If Not GridView1.GetFocusedRowCellValue("Infos") Is Nothing AndAlso GridView1.GetFocusedRowCellValue("Infos").ToString.ToLower = TurboDLL.General.Traduire("Nombre de signatures insuffisant").ToLower AndAlso ParapheurValideur.Parapheur_fct_RecupParametrageEnvoiModeT() = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(TurboDLL.General.Traduire("L'envoi de flux insuffisamment signé est interdit."), TurboDLL.General.Traduire("Controle du nombre de signature"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            e.Cancel = True
        Else
            Me.GridView1.SetFocusedRowCellValue("Coche", e.NewValue)
        End If
    End Sub

    ''' <summary>
    ''' Recounts the ticks after each click so that the Continue button follows the current
    ''' selection.
    ''' </summary>
    Private Sub RepositoryItemCheckEdit1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RepositoryItemCheckEdit1.MouseUp
        Dim ContinuerActivable As Boolean = False
        For i As Integer = 0 To DataSet1.Tables(0).Rows.Count - 1
            If DataSet1.Tables(0).Rows(i).Item("Coche") = True Then
                ContinuerActivable = True
            End If
        Next
        BtnContinuer.Enabled = ContinuerActivable
    End Sub
End Class
