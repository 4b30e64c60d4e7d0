' Shows the outcome of a transmission run for exercise gintIDEXE in a grid filled from table
' RELANCE, and lets the user relaunch failed operations, print the report file or confirm a
' successful transfer. Load fills the grid and normalises each row's file name, result and
' signature columns. It then runs two counting queries that decide whether the relaunch and
' confirm buttons appear. Focus changes, double-clicks and the stored mouse-up point decide when
' Confirmer runs; Confirmer reads the focused row's server settings from table SERVEUR and passes
' them to Confirmation.
Imports System.Data.SqlClient
Imports System.IO
Imports TurboDLL

Public Class FrmResultat
    Inherits DevExpress.XtraEditors.XtraForm

    ' Bouton souris cliqué
    Dim btnBoutonClique As MouseButtons
    ''' <summary>
    ''' Last mouse-up position inside the grid, kept because DoubleClick receives no coordinates and
    ''' needs a point for hit testing.
    ''' </summary>
    Private ptSouris As Point

    ''' <summary>
    ''' Reads the confirmation settings of the server named in the focused row. A login is decrypted
    ''' when present, but a password is decrypted only when MDP_CONFIRMATION_OK equals 1. A missing
    ''' row, a null address or any exception all end in Confirmation with three empty strings, so
    ''' each call reaches Confirmation once.
    ''' </summary>
    Private Sub Confirmer()
        Dim st As String
        Dim MyDataTable As DataTable
        Dim Adresse, Login, MotDePasse As String

        Try
            ' Apostrophes are doubled so that a server name such as O'Brien keeps the SQL string
            ' literal intact.
            st = "SELECT " & _
                "ADRESSE_CONFIRMATION, " & _
                "LOGIN_CONFIRMATION, " & _
                "MDP_CONFIRMATION, " & _
                "MDP_CONFIRMATION_OK " & _
                "FROM SERVEUR WHERE NOM_SERVEUR = '" & GridView1.GetFocusedRowCellValue("Nom_serveur").ToString.Replace("'", "''") & "';"
            MyDataTable = RecupererDonneesBase(st, ListeModule.ModuleTransmission.ValeurModule, False, Nothing, -1, Nothing, Nothing)
            If Not MyDataTable Is Nothing AndAlso MyDataTable.Rows.Count <> 0 _
            AndAlso Not MyDataTable.Rows(0).Item("ADRESSE_CONFIRMATION") Is DBNull.Value Then
                Adresse = MyDataTable.Rows(0).Item("ADRESSE_CONFIRMATION")
                Login = ""
                MotDePasse = ""
                If Not MyDataTable.Rows(0).Item("LOGIN_CONFIRMATION") Is DBNull.Value Then
                    Login = DeCrypter(MyDataTable.Rows(0).Item("LOGIN_CONFIRMATION"))
                End If
                ' Example: with MDP_CONFIRMATION_OK null or 0, MotDePasse stays "" even when
                ' MDP_CONFIRMATION holds a value.
                If MyDataTable.Rows(0).Item("MDP_CONFIRMATION_OK") IsNot DBNull.Value AndAlso _
                MyDataTable.Rows(0).Item("MDP_CONFIRMATION_OK") = 1 Then
                    If Not MyDataTable.Rows(0).Item("MDP_CONFIRMATION") Is DBNull.Value Then
                        MotDePasse = DeCrypter(MyDataTable.Rows(0).Item("MDP_CONFIRMATION"))
                    End If
                End If
                Confirmation(Me, Adresse, Login, MotDePasse)
            Else
                Confirmation(Me, "", "", "")
            End If
        Catch ex As Exception
            Confirmation(Me, "", "", "")
        End Try
    End Sub

    Private Sub BtnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuitter.Click
        BtnQuitter.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmResultat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' On charge les paramètres d'environement
        Me.Icon = General.IconeSuiteEntreprise

        ' On met les libellés aux champs du formulaire
        Me.Text = Traduire("Résultat de la communication")
        Signature_Jointe.Caption = Traduire("Signature jointe")
        GridColumn4.Caption = Traduire("Résultat")
        GridColumn3.Caption = Traduire("Nom fichier")
        GridColumn1.Caption = Traduire("Nom serveur")
        BtnImprimeCompteRendu.Text = Traduire("Imprimer Compte-Rendu")
        BtnConfirmation.Text = Traduire("Confirmer la Télétransmission du fichier selectionné")
        BtnQuitter.Text = Traduire("Quitter")
        BtnRelance.Text = Traduire("Relancer")

        ' On affiche le tableau de relance
        ' On construit le libellé signifiant l'absence d'enregistrement
        Dim lblVide As New Label()

        lblVide.Text = Traduire("Aucune opération à afficher.")
        lblVide.TextAlign = ContentAlignment.MiddleCenter

        ' On l'ajoute à la grille
        Me.GridControl1.Controls.Add(lblVide)
        ' The label sits hidden inside the grid and is shown only when the query returns no row.
        lblVide.Hide()

        ' Records the time the results form was loaded.
        HeureTeletranmission = Now()

        ' On alimente la table de relance
        Dim MyTable1 As New DataTable
        MyTable1 = RecupererDonneesBase("SELECT Nom_serveur, Nom_operation, Nom_fichier, OK, ORDERID, DATA_COMPL AS Signature_Jointe FROM RELANCE WHERE IDEXE=" & gintIDEXE & " ORDER BY ID_RELANCE", ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

        If MyTable1.Rows.Count = 0 Then
            ' On active l'affichage textuel
            lblVide.Location = New System.Drawing.Point(0, 23)
            lblVide.Size = New System.Drawing.Size(Me.GridControl1.Width, 20)
            lblVide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)

            ' On le rend visible
            lblVide.Show()
        Else
            For Each MyDataRow As DataRow In MyTable1.Rows()
                ' Only the file name is kept, so C:\out\a.xml is shown as a.xml.
                MyDataRow("Nom_Fichier") = Path.GetFileName(MyDataRow("Nom_Fichier"))
                ' Nulls become "" so the string comparisons and InStr below never meet DBNull.
                If MyDataRow("OK") Is DBNull.Value Then
                    MyDataRow("OK") = ""
                End If
                If MyDataRow("SIGNATURE_JOINTE") Is DBNull.Value Then
                    MyDataRow("SIGNATURE_JOINTE") = ""
                End If
                ' A DATA_COMPL containing the marker anywhere turns the column into the translated
                ' "Oui". An "OK" result then becomes "OK (…)" with the translated note. That
                ' longer text no longer equals "OK", so FocusedRowChanged and DoubleClick refuse
                ' confirmation for it, and CustomDrawCell paints it green.
                If InStr(MyDataRow("SIGNATURE_JOINTE"), "OZHNN") > 0 Then
                    MyDataRow("SIGNATURE_JOINTE") = Traduire("Oui")
                    If MyDataRow("OK") = "OK" Then
                        MyDataRow("OK") = MyDataRow("OK") & " (" & Traduire("Signature jointe, confirmation non requise") & ")"
                    End If
                Else
                    MyDataRow("SIGNATURE_JOINTE") = Traduire("Non")
                End If
            Next
            GridControl1.DataSource = MyTable1
        End If
        ' Relaunch is offered only if at least one row of this exercise has an OK value other than
        ' 'OK'; under SQL rules, rows whose OK is NULL do not match <>.
        If RecupererDonneesBase("SELECT * FROM RELANCE WHERE OK <> 'OK' AND IDEXE=" & gintIDEXE & ";", ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing).Rows.Count = 0 Then
            BtnRelance.Visible = False
        Else
            BtnRelance.Visible = True
        End If

        ' Confirm is offered only if some successful row with SENS_TRANSFERT 'A' has a DATA_COMPL
        ' that is null or does not end with the marker.
        If RecupererDonneesBase("SELECT * FROM RELANCE WHERE OK = 'OK' AND SENS_TRANSFERT = 'A' AND (DATA_COMPL IS NULL OR DATA_COMPL NOT LIKE '%OZHNN') AND IDEXE=" & gintIDEXE & ";", ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing).Rows.Count = 0 Then
            BtnConfirmation.Visible = False
        Else
            BtnConfirmation.Visible = True
        End If

        ' On positionne le focus pour pouvoir traiter l'évènement enfoncement d'une touche
        BringToFront()

        ' Initial state for the focused row: disabled unless its result is exactly "OK" and its
        ' signature column is not the translated "Oui".
        If GridView1.GetFocusedRowCellValue("OK") <> "OK" Or GridView1.GetFocusedRowCellValue("SIGNATURE_JOINTE") = Traduire("Oui") Then
            BtnConfirmation.Enabled = False
        Else
            BtnConfirmation.Enabled = True
        End If

        ' In automatic mode, or when GMode_Depuis_TSS is set, the form closes at the end of Load
        ' without waiting for the user.
        If GMode_automatique_Close OrElse GMode_Depuis_TSS Then
            Me.Close()
        End If

    End Sub

    Private Sub BtnRelance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRelance.Click
        ' The attempt counter and the non-OK RELANCE rows are reset before the form returns Retry
        ' to its caller.
        Nb_essais_effectues = 0
        RAZNonOKTableRelance()

        Me.DialogResult = DialogResult.Retry
    End Sub

    Private Sub BtnConfirmation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConfirmation.Click
        Confirmer()
    End Sub

    Private Sub BtnImprimeCompteRendu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimeCompteRendu.Click
        Dim imp As New General.Impression

        ' On imprime le compte-rendu, si besoin avec un aperçu
        imp.Imprime(Application.StartupPath & "\log\cr.txt", True, False)
    End Sub

    Private Sub FrmResultat_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' On positionne le focus pour pouvoir traiter l'évènement enfoncement d'une touche
        BringToFront()

    End Sub

    ''' <summary>
    ''' Runs for every cell, so a whole row takes one colour. Non-focused rows whose result is
    ''' neither "OK" nor the signed-OK text are red. Signed-OK rows are green, or white when
    ''' focused, and plain "OK" keeps the default colour.
    ''' </summary>
    Private Sub GridView1_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridView1.CustomDrawCell
        If GridView1.GetRowCellValue(e.RowHandle, "OK") <> "OK" _
            AndAlso GridView1.GetRowCellValue(e.RowHandle, "OK") <> "OK (" & Traduire("Signature jointe, confirmation non requise") & ")" _
            AndAlso Not e.RowHandle = GridView1.FocusedRowHandle Then
            e.Appearance.ForeColor = Color.Red
        ElseIf GridView1.GetRowCellValue(e.RowHandle, "OK") = "OK (" & Traduire("Signature jointe, confirmation non requise") & ")" Then
            If e.RowHandle = GridView1.FocusedRowHandle Then
                e.Appearance.ForeColor = Color.White
            Else
                e.Appearance.ForeColor = Color.Green
            End If
        End If
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        ' The hit test on the last mouse-up point makes double-clicks on the header or on empty
        ' grid space do nothing.
        If GridView1.CalcHitInfo(ptSouris).InRow Then
            If GridView1.GetFocusedRowCellValue("OK") = "OK" Then
                Confirmer()
            End If
        End If
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        ' Only an exact "OK" enables confirmation, so failed rows and signed-OK rows ("OK (…)")
        ' both disable it.
        If GridView1.GetFocusedRowCellValue("OK") <> "OK" Then
            BtnConfirmation.Enabled = False
        Else
            BtnConfirmation.Enabled = True
        End If
    End Sub

    Private Sub GridView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridView1.MouseUp
        ptSouris = e.Location
    End Sub
End Class
