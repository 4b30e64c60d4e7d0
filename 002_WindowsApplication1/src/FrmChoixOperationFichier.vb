' Lets the user choose which operation applies to a file. The operations come from a DataTable
' bound to the combo box. During Load it builds a text preview of the file named in the first row,
' through AjoutDetailRemise and the shared globals gblnApercuFichierOnly and
' gStrDescriptionFichier. The chosen ID_OPERATION is returned in Tag.
Imports TurboDLL

Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Public Class FrmChoixOperationFichier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The table must provide NOM_COMPLET, ID_OPERATION and NOM_FICHIER, and only the NOM_FICHIER
    ''' of the first row is previewed.
    ''' </summary>
    Private PDatatableOperation As DataTable
    Private MessageForm As String

    Public Sub New(ByVal DatatableOpe As DataTable, ByVal Message As String)
        PDatatableOperation = DatatableOpe
        MessageForm = Message
        InitializeComponent()
        Me.Icon = General.IconeSuiteEntreprise
    End Sub

    Private Sub FrmChoixOperationFichier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Traduire("Sélectionnez une opération")
        BtnAnnuler.Text = Traduire("Annuler")
        GroupBox1.Text = Traduire("Caractéristiques du fichier")
        Label1.Text = Traduire("Veuillez sélectionner l'opération dans la liste :")
        BtnValider.Text = Traduire("Valider")

        LblQuestion.Text = MessageForm

        CmbOperation.DataSource = PDatatableOperation
        CmbOperation.DisplayMember = "NOM_COMPLET"
        CmbOperation.ValueMember = "ID_OPERATION"

        ' The preview flag and the description buffer are globals, so they are cleared after the
        ' loop and do not affect later calls.
        gblnApercuFichierOnly = True
        'le fichier est unique 
        'on affiche ses caractéristiques dans la zone de texte
        Try
            gStrDescriptionFichier = ""
            ' With an empty table, Rows(0) throws, and the Catch below replaces the preview with
            ' an error message.
            Dim PFichierUnique As String = PDatatableOperation.Rows(0)("NOM_FICHIER")
            Dim PStrRepertoireFichier As String = Path.GetDirectoryName(PFichierUnique)
            'on vérifie que le fichier existe
            Dim PStrFichier As String = Dir(PFichierUnique)
            Do While PStrFichier <> ""
                ' Dir gives only the bare file name, so the directory is added back in front.
                AjoutDetailRemise(PStrRepertoireFichier & "\" & PStrFichier)
                ' Dir called with no argument continues the same search and returns the next
                ' match.
                PStrFichier = Dir()
            Loop
        Catch ex As Exception
            gStrDescriptionFichier = "Problème lors de la lecture du fichier de remise - l'aperçu n'est pas disponible."
        End Try
        RichTxtCaracteristiques.Text = gStrDescriptionFichier

        gblnApercuFichierOnly = False
        gStrDescriptionFichier = ""

        CmbOperation.Select()
    End Sub

    Private Sub BtnValider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnValider.Click
        Me.Tag = CmbOperation.SelectedValue
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmChoixOperationFichier_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Tag is also set when the form closes without Valider, so only DialogResult tells whether
        ' the selection was confirmed.
        Me.Tag = CmbOperation.SelectedValue
    End Sub

End Class
