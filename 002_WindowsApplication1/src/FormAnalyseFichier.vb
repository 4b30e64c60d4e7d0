' Shows analysis-report messages in a list box, which callers fill with Clear, Add and AddRange.
' On load it translates its caption and three buttons, then reads a setting from an ini file
' beside the executable; when that setting is set, only a Quit button is left, so the user cannot
' choose to send or skip the file.
Imports TurboDLL

Public Class FormAnalyseFichier

    Public Sub New()
        InitializeComponent()
        Me.Icon = General.IconeSuiteEntreprise
    End Sub

    Public Sub Clear()
        LstMessage.Items.Clear()
    End Sub
    Public Sub Add(ByVal strMessage As String)
        LstMessage.Items.Add(strMessage)
    End Sub
    ''' <summary>
    ''' Adds each message in array order, one list entry per element; an empty array adds nothing.
    ''' </summary>
    Public Sub AddRange(ByVal strMessages As String())
        Dim strMessage As String
        For Each strMessage In strMessages
            LstMessage.Items.Add(strMessage)
        Next strMessage
    End Sub
    Public Sub AddRange(ByVal strMessages As List(Of String))
        Dim strMessage As String
        For Each strMessage In strMessages
            LstMessage.Items.Add(strMessage)
        Next strMessage
    End Sub

    Private Sub FormAnalyseFichier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Gestion des traductions manuelles
        Me.Text = TurboDLL.General.Traduire("Rapport d'analyse")
        Me.sbIgnorer.Text = TurboDLL.General.Traduire("Ne pas envoyer ce fichier")
        Me.sbEnvoyer.Text = TurboDLL.General.Traduire("Envoyer ce fichier")
        Me.sbAnnuler.Text = TurboDLL.General.Traduire("Annuler tous les envois")

        Dim oFic As New GestionDesFichiersIni.GestionFichierIni(My.Application.Info.DirectoryPath & "\BPEuro.ini")
        ' The converted value is used as a Boolean, so any nonzero result takes this branch.
        If TurboDLL.General.TransformeCInt(oFic.LireINI("Transmission", "ComportementControleBbanIban", 0), 0D) Then
            ' bascule systématique en annuler si l'option est active
            Me.sbAnnuler.Text = TurboDLL.General.Traduire("Quitter")
            Me.sbEnvoyer.Visible = False
            Me.sbIgnorer.Visible = False

        End If
    End Sub
End Class
