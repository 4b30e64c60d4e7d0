' Shows a countdown between communication attempts. On load it writes the number of the attempt
' that just ended to a label and to the journal. It then sets a deadline from the configured
' delay. Each timer tick refreshes the remaining seconds and closes the form once the deadline has
' passed.
Imports System.Windows.Forms
Imports TurboDLL

Public Class FrmAttente
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' This is public and is recomputed in Load, so any value set before showing the form is
    ''' overwritten.
    ''' </summary>
    Public Delai_Attente As DateTime

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le concepteur de formulaires.
        InitializeComponent()
        Me.Icon = General.IconeSuiteEntreprise

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The label is still refreshed on the tick that closes the form, and by then DateDiff can
        ' give zero or a negative number.
        If (Now > Delai_Attente) Then
            Me.Close()
        End If
        Label1.Text = Traduire("La communication va être relancée dans") & " " & DateDiff(DateInterval.Second, Now, Delai_Attente) & " " & Traduire("secondes")
    End Sub

    Private Sub FrmAttente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = Traduire("Fin de l'essai n°") & Nb_essais_effectues & "..."

        Ecrit_Journal(Traduire("Fin de l'essai n°") & Nb_essais_effectues & "...", False)

        ' Delai_entre_essais must hold an integer number of seconds, and CInt fails on the empty
        ' default. For example, 30 sets the deadline 30 seconds from now, and the label starts at
        ' 30.
        Delai_Attente = DateAdd(DateInterval.Second, CInt(LireFichierINI(IniFile, "GENERAL", "Delai_entre_essais", "")), Now)
        Label1.Text = Traduire("La communication va être relancée dans") & " " & DateDiff(DateInterval.Second, Now, Delai_Attente) & " " & Traduire("secondes")
    End Sub

End Class
