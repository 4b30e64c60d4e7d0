' Settings form that loads transmission options from the INI file named by General.IniFile into
' its controls and writes them back when the user saves. Load translates every caption through
' Traduire, then maps each stored string to a check box, option button or text box. The
' CheckedChanged handlers show, hide or enable the text boxes that depend on each check box, and
' they also fire when Load sets those boxes. CmdEnregistrer_Click checks the inputs and writes the
' keys one by one, closing the form only after every check passes. ChkForceCAPI is the exception:
' its key is written the moment the box changes, not on save.
Imports DevExpress.XtraEditors
Imports TurboDLL

Public Class FrmParametre

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the form's components before the icon
    ''' is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.Icon = General.IconeSuiteEntreprise
    End Sub

    ''' <summary>
    ''' The save prompt depends only on whether the MODE/TYPE key is empty or missing, not on
    ''' whether the user changed anything. Yes runs the save handler, No closes without writing, and
    ''' Cancel or closing the dialog keeps the form open.
    ''' </summary>
    Private Sub CmdQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdQuitter.Click
        If LireFichierINI(General.IniFile, "MODE", "TYPE", "") = "" Then
            Select Case DevExpress.XtraEditors.XtraMessageBox.Show(Traduire("Vos modifications n'ont pas été enregistrées. Souhaitez-vous les enregistrer avant de quitter ?"), "Télétransmission", MessageBoxButtons.YesNoCancel)
                Case System.Windows.Forms.DialogResult.Yes
                    ' PerformClick runs CmdEnregistrer_Click at once. If a check there fails, that
                    ' handler exits before Me.Close and the form stays open.
                    CmdEnregistrer.PerformClick()
                Case System.Windows.Forms.DialogResult.No
                    Me.Close()
                Case Else
                    Exit Sub
            End Select
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Captions are translated before the INI values are read, so each control's label is in place
    ''' before its state is set.
    ''' </summary>
    Private Sub FrmParametre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Traduire("Parametrage de la communication")
        ChkRetourScript.Properties.Caption = Traduire("Exécuter ce script :")
        ChkDecoupageXML.Properties.Caption = Traduire("Découper les blocs XML en fichiers mono bloc XML")
        ChkFusionXML.Properties.Caption = Traduire("Fusionner les blocs XML en un seul fichier")
        LabelControl4.Text = Traduire("Gestion des fichiers de remise avant télétransmission")
        LabelControl5.Text = Traduire("Gestion des fichiers XML (Retour) concaténés")
        LabelControl6.Text = Traduire("Gestion des fichiers de remise après télétransmission")
        LabelControl7.Text = Traduire("Gestion des fichiers retour après télétransmission")
        XtraTabPage2.Text = Traduire("Gestion des fichiers")
        LabelControl1.Text = Traduire("Général")
        LabelControl2.Text = Traduire("Communication EBICS")
        LabelControl3.Text = Traduire("Validation de la télétransmission")
        XtraTabPage1.Text = Traduire("Général")

        ' The dialog filter alternates description and pattern separated by "|", giving two
        ' entries: *.vbs and all files.
        OpenFileDialogScript.Filter = Traduire("Fichiers scripts executables") & " (*.vbs)|*.vbs|" & Traduire("Tous les Fichiers") & " (*.*)|*.*"
        ChkRetourDuplication.Properties.Caption = Traduire("Dupliquer dans ce répertoire :")
        ChkRetourAucun.Properties.Caption = Traduire("Aucune")

        ChkForceCAPI.Properties.Caption = Traduire("Utiliser le magasin de certificat Windows (CAPI)")
        ChkHashrapide.Properties.Caption = Traduire("Activer hachage rapide")
        ChkValidationMotdePasse.Properties.Caption = Traduire("Validation automatique des demandes de mot de passe")

        ToolTip1.SetToolTip(ChkRetourScript, Traduire("Le fichier récupéré est passé en paramètre (1er argument)"))
        OpenFileDialog1.Filter = Traduire("Fichiers executables") & " (*.exe)|*.exe|" & Traduire("Tous les Fichiers") & " (*.*)|*.*"
        Label1.Text = Traduire("Nombre d'essais :")
        Label36.Text = Traduire("Délai entre 2 essais :")
        ChkInternet.Properties.Caption = Traduire("Par Internet")
        ChkAutre.Properties.Caption = Traduire("Autre")
        OptRenommer.Properties.Caption = Traduire("Renommer le fichier en .bak")
        OptAucune.Properties.Caption = Traduire("Aucun Renommage")
        OptSuppression.Properties.Caption = Traduire("Suppression")
        OptHorodaterRenommer.Properties.Caption = Traduire("Horodater et Renommer le fichier en .bak")
        ChkDeplacementFichier.Properties.Caption = Traduire("Déplacer dans ce dossier :")


        ChkFiltrage.Properties.Caption = Traduire("Filtrage des enregistrements")
        ChkControleCFONB.Properties.Caption = Traduire("Contrôler les fichiers CFONB")
        ChkControleSEPA.Properties.Caption = Traduire("Filtrer les fichiers SEPA")

        TxtNbEssais.Text = LireFichierINI(General.IniFile, "GENERAL", "Nbre_essais")
        TxtDelaiEssais.Text = LireFichierINI(General.IniFile, "GENERAL", "Delai_entre_essais")
        Dim X As String
        ' Each stored code selects one option button. "O" means delete, "N" means no renaming and
        ' "BAK" means rename. Any other value selects timestamp-and-rename, including the
        ' "HORODATER_BAK" written on save and a missing key.
        X = LireFichierINI(General.IniFile, "GENERAL", "Suppression_fichier")
        Select Case X
            Case "O"
                OptSuppression.Select()

            Case "N"
                OptAucune.Select()

            Case "BAK"
                OptRenommer.Select()

            Case Else
                OptHorodaterRenommer.Select()
        End Select

        ' The default "FALSE" covers a missing key. The comparison is case-sensitive, so a value
        ' such as "true" falls to Case Else and leaves both the check box and the path box
        ' untouched.
        X = LireFichierINI(General.IniFile, "DEPLACEMENT_FICHIER", "DEPLACEMENT", "FALSE")
        Select Case X
            Case "TRUE"
                ChkDeplacementFichier.Checked = True
                TxtPathDeplacement.Text = LireFichierINI(General.IniFile, "DEPLACEMENT_FICHIER", "PATH_DEPLACEMENT")
            Case "FALSE"
                ChkDeplacementFichier.Checked = False
                TxtPathDeplacement.Text = LireFichierINI(General.IniFile, "DEPLACEMENT_FICHIER", "PATH_DEPLACEMENT")
            Case Else
                ' RIEN

        End Select

        ' A non-empty address both fills TxtInternet and checks ChkInternet. That fires
        ' ChkInternet_CheckedChanged, which makes the text box visible.
        X = LireFichierINI(General.IniFile, "GENERAL", "Confirmation_internet")
        TxtInternet.Text = X
        If X = "" Then
            ChkInternet.Checked = False
        Else
            ChkInternet.Checked = True
        End If
        ' Same rule as the Internet address: a stored application path turns the option on, and
        ' the check shows TxtAutre and BtnFile through ChkAutre_CheckedChanged.
        X = LireFichierINI(General.IniFile, "GENERAL", "Confirmation_autre")
        TxtAutre.Text = X
        If X = "" Then
            ChkAutre.Checked = False
        Else
            ChkAutre.Checked = True
        End If

        ' Only empty or "0" turns filtering off. Any other text, for example "1" or "yes", checks
        ' the box.
        X = LireFichierINI(General.IniFile, "GENERAL", "Filtrage")
        If X = "" Or X = "0" Then
            ChkFiltrage.Checked = False
        Else
            ChkFiltrage.Checked = True
        End If

        ' The default "1" means a missing FiltrageSEPA key leaves SEPA filtering on.
        X = LireFichierINI(General.IniFile, "GENERAL", "FiltrageSEPA", "1")
        If X = "" Or X = "0" Then
            ChkControleSEPA.Checked = False
        Else
            ChkControleSEPA.Checked = True
        End If


        ' CFONB control counts as enabled when the key is empty or missing. Because the value is
        ' upper-cased, "true" also matches. "FALSE", "0" or any other text turns it off.
        X = LireFichierINI(General.IniFile, "GENERAL", "ActiverControleCFONB").ToUpper
        If X = "" Or X = "TRUE" Then
            ChkControleCFONB.Checked = True
        Else
            ChkControleCFONB.Checked = False
        End If

        '*****************************************************
        'EBICS :
        '- 14/02/2014 : On force le certificat CAPI par défaut
        X = LireFichierINI(General.IniFile, "EBICS", "FORCE_CAPI", "TRUE").ToUpper
        ' Only "FALSE", in any letter case, clears the box. Setting Checked here can fire
        ' ChkPreValidation_CheckedChanged, which writes the key back while the form loads.
        If X = "FALSE" Then
            ChkForceCAPI.Checked = False
        Else
            ChkForceCAPI.Checked = True
        End If
        '*****************************************************
        X = LireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "COMMANDE", "AUCUNE").ToUpper()
        ' The default "AUCUNE" covers a missing key. Each known command checks exactly one of the
        ' three boxes, and an unknown value leaves them as the designer set them. Each path is
        ' read only for its own command, so PATH_COPY stays blank on screen when the command is
        ' SCRIPT.
        Select Case X
            Case "COPY"
                ChkRetourDuplication.Checked = True
                TxtPATH_COPY.Text = LireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "PATH_COPY")
            Case "SCRIPT"
                ChkRetourScript.Checked = True
                TxtSCRIPT.Text = LireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "PATH_SCRIPT")
            Case "AUCUNE"
                ChkRetourAucun.Checked = True
            Case Else
                'RIEN
        End Select
        ' Quick hashing is on only when the stored value upper-cases to "TRUE". A missing or other
        ' value leaves it off.
        X = LireFichierINI(General.IniFile, "GENERAL", "ACTIVER_QUICKHASH").ToUpper()
        If X = "TRUE" Then
            ChkHashrapide.Checked = True
        Else
            ChkHashrapide.Checked = False
        End If

        ' Automatic password validation follows the same rule: only "TRUE" in any case enables it.
        X = LireFichierINI(General.IniFile, "GENERAL", "VALIDATION_AUTOMATIQUE_MDP").ToUpper()
        If X = "TRUE" Then
            ChkValidationMotdePasse.Checked = True
        Else
            ChkValidationMotdePasse.Checked = False
        End If
        ' This value is not upper-cased. "FALSE" or empty selects merging, but "false" or "TRUE"
        ' selects splitting. Only one of the two boxes is set to True here; the other keeps its
        ' designer state.
        X = LireFichierINI(General.IniFile, "GENERAL", "DECOUPAGE_XML", "FALSE")
        If X = "FALSE" OrElse X = "" Then
            ChkFusionXML.Checked = True
        Else
            ChkDecoupageXML.Checked = True
        End If

        ' event des touches clavier
        Crypto.GeneralAfficherForm(Me)
    End Sub


    ''' <summary>
    ''' The address box is shown only while the Internet option is checked. The box's text is kept
    ''' when it is hidden.
    ''' </summary>
    Private Sub ChkInternet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkInternet.CheckedChanged
        If ChkInternet.Checked = True Then
            TxtInternet.Visible = True
        Else
            TxtInternet.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The path box and its browse button are shown or hidden together with the option.
    ''' </summary>
    Private Sub ChkAutre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAutre.CheckedChanged
        If ChkAutre.Checked = True Then
            TxtAutre.Visible = True
            BtnFile.Visible = True
        Else
            TxtAutre.Visible = False
            BtnFile.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: the retry count, then the retry delay, the Internet address,
    ''' and the application path. Each check only tests for empty text, not for a number or a valid
    ''' path. Each EcrireFichierINI call writes at once. If a later check fails (script, copy
    ''' folder, move folder), the keys written before it remain saved and the form stays open.
    ''' </summary>
    Private Sub CmdEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEnregistrer.Click
        If TxtNbEssais.Text = "" Then
            XtraMessageBox.Show(Traduire("La saisie du nombre d'essais est obligatoire"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtNbEssais.Focus()
        ElseIf TxtDelaiEssais.Text = "" Then
            XtraMessageBox.Show(Traduire("La saisie du délai entre deux essais est obligatoire"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtDelaiEssais.Focus()
        Else
            If ChkInternet.Checked = True Then
                If Trim(TxtInternet.Text) = "" Then
                    ' Answering No continues the save and stores an empty Confirmation_internet
                    ' value. On the next load, that empty value leaves the Internet option
                    ' unchecked.
                    If XtraMessageBox.Show(Traduire("L'adresse du serveur est obligatoire en cas de transmission ETEBAC.") & vbCrLf & Traduire("Voulez-vous la saisir ?"), _
                                                 "Télétransmission", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                        TxtInternet.Focus()
                        Exit Sub
                    End If
                End If
            End If

            If ChkAutre.Checked = True Then
                If Trim(TxtAutre.Text) = "" Then
                    XtraMessageBox.Show(Traduire("Le chemin complet de l'applicatif est obligatoire"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TxtAutre.Focus()
                    Exit Sub
                End If
            End If

            ' If none of the four option buttons is checked, Suppression_fichier is not written
            ' and keeps its previous value.
            If OptSuppression.Checked = True Then
                EcrireFichierINI(General.IniFile, "General", "Suppression_fichier", "O")
            ElseIf OptAucune.Checked = True Then
                EcrireFichierINI(General.IniFile, "General", "Suppression_fichier", "N")
            ElseIf OptRenommer.Checked Then
                EcrireFichierINI(General.IniFile, "General", "Suppression_fichier", "BAK")
            ElseIf OptHorodaterRenommer.Checked Then
                EcrireFichierINI(General.IniFile, "General", "Suppression_fichier", "HORODATER_BAK")
            End If
            If ChkFiltrage.Checked = True Then
                EcrireFichierINI(General.IniFile, "General", "Filtrage", "1")
            Else
                EcrireFichierINI(General.IniFile, "General", "Filtrage", "0")
            End If
            If ChkControleSEPA.Checked = True Then
                EcrireFichierINI(General.IniFile, "General", "FiltrageSEPA", "1")
            Else
                EcrireFichierINI(General.IniFile, "General", "FiltrageSEPA", "0")
            End If
            If ChkControleCFONB.Checked = True Then
                EcrireFichierINI(General.IniFile, "General", "ActiverControleCFONB", "TRUE")
            Else
                EcrireFichierINI(General.IniFile, "General", "ActiverControleCFONB", "FALSE")
            End If
            EcrireFichierINI(General.IniFile, "General", "Nbre_essais", TxtNbEssais.Text)
            EcrireFichierINI(General.IniFile, "General", "Delai_entre_essais", TxtDelaiEssais.Text)
            ' Writing an empty string when the box is unchecked is what makes Load clear ChkAutre
            ' next time, because Load treats empty as off.
            If ChkAutre.Checked = True Then
                EcrireFichierINI(General.IniFile, "General", "Confirmation_autre", TxtAutre.Text)
            Else
                EcrireFichierINI(General.IniFile, "General", "Confirmation_autre", "")
            End If
            If ChkInternet.Checked = True Then
                EcrireFichierINI(General.IniFile, "General", "Confirmation_internet", TxtInternet.Text)
            Else
                EcrireFichierINI(General.IniFile, "General", "Confirmation_internet", "")
            End If

            ' Script takes precedence over duplication when both boxes are checked. The script
            ' file and the copy folder must both already exist. If neither box is checked,
            ' COMMANDE becomes "AUCUNE" whatever state ChkRetourAucun is in. The path key of the
            ' unused option is not cleared.
            If ChkRetourScript.Checked Then
                If TxtSCRIPT.Text = "" Then
                    XtraMessageBox.Show(Traduire("Veuillez renseigner le fichier de script à utiliser"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TxtSCRIPT.Focus()
                    Exit Sub
                ElseIf Not System.IO.File.Exists(TxtSCRIPT.Text) Then
                    XtraMessageBox.Show(Traduire("Veuillez renseigner correctement le fichier de script"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TxtSCRIPT.Focus()
                    Exit Sub
                End If
                EcrireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "COMMANDE", "SCRIPT")
                EcrireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "PATH_SCRIPT", TxtSCRIPT.Text)

            ElseIf ChkRetourDuplication.Checked Then
                If TxtPATH_COPY.Text = "" Then
                    XtraMessageBox.Show(Traduire("Veuillez renseigner le répertoire de duplication des fichiers reçus"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TxtPATH_COPY.Focus()
                    Exit Sub
                ElseIf Not System.IO.Directory.Exists(TxtPATH_COPY.Text) Then
                    XtraMessageBox.Show(Traduire("Veuillez renseigner correctement le répertoire de duplication des fichiers reçus"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TxtPATH_COPY.Focus()
                    Exit Sub
                End If

                EcrireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "COMMANDE", "COPY")
                EcrireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "PATH_COPY", TxtPATH_COPY.Text)
            Else
                EcrireFichierINI(General.IniFile, "TRAITEMENT_POST_RECUPERATION", "COMMANDE", "AUCUNE")
            End If
            ' The quick-hash flag is stored as the literal "TRUE" or "FALSE", which Load compares
            ' after upper-casing.
            If ChkHashrapide.Checked Then
                EcrireFichierINI(General.IniFile, "General", "ACTIVER_QUICKHASH", "TRUE")
            Else
                EcrireFichierINI(General.IniFile, "General", "ACTIVER_QUICKHASH", "FALSE")
            End If

            ' The move folder must already exist. When the option is unchecked, only DEPLACEMENT
            ' is set to FALSE and PATH_DEPLACEMENT keeps its old value, which Load puts back into
            ' the disabled text box.
            If ChkDeplacementFichier.Checked Then

                If TxtPathDeplacement.Text = "" Then
                    XtraMessageBox.Show(Traduire("Veuillez renseigner le répertoire de déplacement des fichiers de remise"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TxtPathDeplacement.Focus()
                    Exit Sub
                Else
                    If Not System.IO.Directory.Exists(TxtPathDeplacement.Text) Then
                        XtraMessageBox.Show(Traduire("Veuillez renseigner correctement le répertoire de déplacement des fichiers de remise"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        TxtPathDeplacement.Focus()
                        Exit Sub
                    End If
                End If

                EcrireFichierINI(General.IniFile, "DEPLACEMENT_FICHIER", "DEPLACEMENT", "TRUE")
                EcrireFichierINI(General.IniFile, "DEPLACEMENT_FICHIER", "PATH_DEPLACEMENT", TxtPathDeplacement.Text)
            Else
                EcrireFichierINI(General.IniFile, "DEPLACEMENT_FICHIER", "DEPLACEMENT", "FALSE")
            End If

            ' The stored flag is the inverse of the merge box. Merge checked writes
            ' DECOUPAGE_XML=FALSE, which Load reads back as ChkFusionXML checked.
            If ChkFusionXML.Checked Then
                EcrireFichierINI(General.IniFile, "GENERAL", "DECOUPAGE_XML", "FALSE")
            Else
                EcrireFichierINI(General.IniFile, "GENERAL", "DECOUPAGE_XML", "TRUE")
            End If
            If ChkValidationMotdePasse.Checked Then
                EcrireFichierINI(General.IniFile, "GENERAL", "VALIDATION_AUTOMATIQUE_MDP", "TRUE")
            Else
                EcrireFichierINI(General.IniFile, "GENERAL", "VALIDATION_AUTOMATIQUE_MDP", "FALSE")
            End If
            ' This close is reached only after every check above has passed.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The key is written immediately, outside the save flow, so quitting without saving does not
    ''' undo it. CStr of a Boolean yields "True" or "False", which Load upper-cases before
    ''' comparing.
    ''' </summary>
    Private Sub ChkPreValidation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkForceCAPI.CheckedChanged
        EcrireFichierINI(General.IniFile, "EBICS", "FORCE_CAPI", CStr(ChkForceCAPI.Checked))
    End Sub

    ''' <summary>
    ''' The folder dialog opens on the AFB folder under the startup path. Cancelling leaves the
    ''' current path text unchanged.
    ''' </summary>
    Private Sub BtnPATH_COPY_Click(sender As Object, e As EventArgs) Handles BtnPATH_COPY.Click

        FolderBrowserDialogPATH_COPY.ShowNewFolderButton = True
        FolderBrowserDialogPATH_COPY.Description = Traduire("Répertoire de duplication des relevés")
        FolderBrowserDialogPATH_COPY.SelectedPath = Application.StartupPath & "\AFB\"
        Dim rep As DialogResult = FolderBrowserDialogPATH_COPY.ShowDialog()

        If rep = System.Windows.Forms.DialogResult.OK Then
            TxtPATH_COPY.Text = FolderBrowserDialogPATH_COPY.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' FileName is reset so that no earlier choice is pre-filled. Only an OK result replaces
    ''' TxtSCRIPT.
    ''' </summary>
    Private Sub BtnScript_Click(sender As Object, e As EventArgs) Handles BtnScript.Click

        OpenFileDialogScript.InitialDirectory = Application.StartupPath + "\Scripts\"
        OpenFileDialogScript.FileName = ""
        OpenFileDialogScript.Title = Traduire("Sélectionnez le fichier de script à exécuter")
        Dim rep As DialogResult = OpenFileDialogScript.ShowDialog()


        If rep = System.Windows.Forms.DialogResult.OK Then
            TxtSCRIPT.Text = OpenFileDialogScript.FileName
        End If
    End Sub

    ''' <summary>
    ''' Only an OK result replaces the application path. The dialog's filter was set in Load.
    ''' </summary>
    Private Sub BtnFile_Click(sender As Object, e As EventArgs) Handles BtnFile.Click
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtAutre.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Disabling the copy-folder box keeps its text. Save then ignores that text unless duplication
    ''' is checked.
    ''' </summary>
    Private Sub ChkRetourDuplication_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRetourDuplication.CheckedChanged
        If ChkRetourDuplication.Checked Then
            TxtPATH_COPY.Enabled = True
        Else
            TxtPATH_COPY.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The script path box is editable only while the script option is checked, and its text is
    ''' kept when it is disabled.
    ''' </summary>
    Private Sub ChkRetourScript_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRetourScript.CheckedChanged
        If ChkRetourScript.Checked Then
            TxtSCRIPT.Enabled = True
        Else
            TxtSCRIPT.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts in the REMISES folder under the startup path. The user can create a new
    ''' folder from it.
    ''' </summary>
    Private Sub BtnPATH_Deplacement_Click(sender As Object, e As EventArgs) Handles BtnPATH_Deplacement.Click
        FolderBrowserDialogPathDeplacement.ShowNewFolderButton = True
        FolderBrowserDialogPathDeplacement.Description = Traduire("Répertoire de déplacement des remises")
        FolderBrowserDialogPathDeplacement.SelectedPath = Application.StartupPath + "\REMISES\"
        Dim rep As DialogResult = FolderBrowserDialogPathDeplacement.ShowDialog()

        If rep = System.Windows.Forms.DialogResult.OK Then
            TxtPathDeplacement.Text = FolderBrowserDialogPathDeplacement.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' This handler is wired to CheckStateChanged rather than CheckedChanged. It keeps the path box
    ''' enabled only while the move option is checked.
    ''' </summary>
    Private Sub ChkDeplacementFichier_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDeplacementFichier.CheckStateChanged
        TxtPathDeplacement.Enabled = ChkDeplacementFichier.Checked
    End Sub

    ''' <summary>
    ''' Deleting a file leaves nothing to move, so choosing deletion hides the move controls and
    ''' unchecks the move option. Save then writes DEPLACEMENT=FALSE.
    ''' </summary>
    Private Sub OptSuppression_CheckedChanged(sender As Object, e As EventArgs) Handles OptSuppression.CheckedChanged
        ChkDeplacementFichier.Visible = Not OptSuppression.Checked
        TxtPathDeplacement.Visible = Not OptSuppression.Checked
        If OptSuppression.Checked = True Then ChkDeplacementFichier.Checked = False
    End Sub
End Class
