' Reads a bank remittance file and writes a readable summary of it to the report and to the
' journal. AjoutDetailRemise chooses the parser. XML files are tested against SEPA schemas in a
' fixed order, EDIFACT files go to their own handler, and flat files are routed on the record code
' of their first line. The LCR parser here totals the detail records of each remittance. Ecrit_CR
' is the common report output, and it switches between a log file and a preview string through
' gblnApercuFichierOnly. Confirmation is separate: it opens either a browser at a confirmation
' address or another configured application.
Imports System
Imports System.Text
Imports System.IO
Imports TurboDLL.General
Imports TurboDLL.Securite
imports Xceed.FileSystem
imports Xceed.Compression
imports Xceed.Zip
Imports DevExpress.XtraEditors
Imports TurboDLL.Transmission
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.DateTime
Partial Public Module Communication

    '----------------------------------------------------------------------------------------------
    Public Sub AjoutDetailRemise(ByVal Nom_Fichier As String)
        'Procedure d'analyse du fichier de retour et d'ajout des données au journal
        Try
            'controle du type de fichier : fichier de paiement ou fichier de retour
            Dim Fichier As Integer
            Dim Ligne As String
            Dim Code As String

            ' The header line naming the file is written before the format is detected, so even an
            ' unrecognised file leaves a trace in both outputs.
            Ecrit_Journal(Traduire("Détail de la remise") & " " & Nom_Fichier, False)
            Ecrit_CR(Traduire("Détail de la remise") & " " & Nom_Fichier)

            If isXML(Nom_Fichier) Then 'contenu XML
                'teste la structure du fichier SCT
                If isValidFichierXML(Nom_Fichier, "pain.001.001.02.xsd") Then
                    AjoutDetailRemiseSCT(Nom_Fichier)
                ElseIf isValidFichierXML(Nom_Fichier, "pain.001.001.03.xsd") Then
                    AjoutDetailRemiseSCTv4(Nom_Fichier)
                ElseIf isValidFichierXML(Nom_Fichier, "pain.008.001.02.xsd") Then
                    AjoutDetailRemiseSDD(Nom_Fichier)
                ElseIf IsSEPAMAIL(Nom_Fichier) Then
                    AjoutDetailRemiseSMR(Nom_Fichier)
                Else
                    ' No sub-handler runs in this case, so the closing separator lines are written
                    ' here to keep report and journal blocks delimited.
                    Ecrit_CR(Traduire("Structure de fichier inconnue"))
                    Ecrit_CR("")
                    Ecrit_CR("----------------------------------------------------")

                    Ecrit_Journal(Traduire("Structure de fichier inconnue"), False)
                    Ecrit_Journal("", False)
                    Ecrit_Journal("----------------------------------------------------", False)
                    Exit Sub
                End If

                ' Every XML path leaves here, so the flat-file logic below never runs on XML
                ' content.
                Exit Sub
            ElseIf Edifact.IsEdifact(Nom_Fichier) Then
                AjoutDetailRemiseEdifact(Nom_Fichier)
            Else

                '
                ' Verifie le format de l'enregistrement d'entete
                '
                Fichier = FreeFile()
                ' Only the first line is read. The Finally block closes the handle even if
                ' LineInput throws, for example at end of file on an empty file; that error is
                ' then reported by the outer Catch.
                FileOpen(Fichier, Nom_Fichier, OpenMode.Input)
                Try
                    Ligne = LineInput(Fichier)
                Finally
                    FileClose(Fichier)
                End Try

                ' Accepted first-line prefixes are 03, EOCA, 01, 04 and 09; anything else is
                ' reported as unknown structure.
                If Left(Ligne, 2) <> "03" And Left(Ligne, 4) <> "EOCA" And Left(Ligne, 2) <> "01" And Left(Ligne, 2) <> "04" And Left(Ligne, 2) <> "09" Then
                    Ecrit_CR(Traduire("Structure de fichier inconnue"))
                    Ecrit_CR("")
                    Ecrit_CR("----------------------------------------------------")

                    Ecrit_Journal(Traduire("Structure de fichier inconnue"), False)
                    Ecrit_Journal("", False)
                    Ecrit_Journal("----------------------------------------------------", False)
                    Exit Sub
                End If

                ' Characters 3–4 of the first record hold the operation code. Example: "0302…"
                ' gives "02" and is routed to transfers, while "EOCA…" gives "CA" and takes the
                ' Factorem branch.
                Code = Mid(Ligne, 3, 2)
                Select Case Code
                    Case "02", "08", "27", "28", "76", "85", "86"
                        Call AjoutDetailRemiseVirement(Nom_Fichier)
                    Case "60"
                        Call AjoutDetailRemiseLCR(Nom_Fichier)
                    Case "PI", "RF"
                        Call AjoutDetailRemiseVirementInternational(Nom_Fichier)
                    Case "CA" ' Demande de Virement
                        ' The Factorem details are added only when the file passes the "oca"
                        ' verification; otherwise nothing is written for it.
                        If Verification_Fichier_Factorem(Nom_Fichier, "oca") = True Then AjoutDetailRemiseFactorem(Nom_Fichier, "oca")
                    Case Else
                        ' The code was not recognised, so the two-character prefix decides. Only
                        ' "01" files are examined further, and the rest exit without writing a
                        ' closing separator.
                        Select Case Left(Ligne, 2)
                            Case "01"
                                'Analyse l'enregistrement de fin
                                'Si à 9 la valeur '20' alors le fichier de virement doit etre considere comme un
                                'Fichier de Donnees multiordonnateurs (constitue par plusieurs petits fichiers
                                'de Donnees Traites indicaives dont l'identifiant commence par '01')
                                If Mid(Ligne, 9, 2) = "20" Then

                                    Ecrit_Journal(Traduire("Fichier de Virements Multi-Ordonnateurs"), False)
                                    Ecrit_Journal("", False)
                                    Ecrit_CR(Traduire("Fichier de Virements Multi-Ordonnateurs"))

                                End If
                            Case Else
                                Exit Sub
                        End Select
                End Select

            End If

            Exit Sub
        Catch Ex As Exception
            ' The sub-handlers are called inside this Try, so their exceptions also end up here
            ' and are reported as an interrupted analysis.
            Ecrit_CR("Analyse du fichier interrompue. Erreur : " & Ex.Message)
            Ecrit_Journal("Analyse du fichier interrompue. Erreur : " & Ex.Message, False)
        End Try

    End Sub

    Public Sub Ecrit_CR(ByRef Msg As String)
        ' In preview mode the text is added to gStrDescriptionFichier instead of the log, so the
        ' caller can show the description without touching cr.txt.
        If Not gblnApercuFichierOnly Then
            'Procedure d'écriture fichier compte-rendu
            On Error Resume Next

            Dim Chemin As String
            Chemin = System.Windows.Forms.Application.StartupPath & "\log\cr.txt"
            ' The file is opened in append mode with UTF-16 encoding and is reopened and closed on
            ' each call, so every message is on disk once the call returns.
            Dim rwio As New StreamWriter(Chemin, True, System.Text.Encoding.Unicode)

            rwio.Write(Msg & vbCrLf)

            rwio.Close()
        Else
            gStrDescriptionFichier &= Msg & vbCrLf
        End If
    End Sub


    Public Sub Confirmation(ByRef Ma_feuille As System.Windows.Forms.Form, Optional ByVal strAdresseConfirmation As String = "", Optional ByVal strLoginConfirmation As String = "", Optional ByVal strMdpConfirmation As String = "")
        'Procedure de confirmation des fichiers transfères
        On Error GoTo Erreur_Confirmation

        Dim Resp As Long
        Dim Label As String
        Dim Dest As String
        Dim Dir As String
        Dim File As Long
        Dim L As Integer

        ' Label holds the default confirmation URL and Dest holds the command line of an
        ' alternative application, both read from the GENERAL section of the INI file.
        Label = General.LireFichierINI(General.IniFile, "GENERAL", "Confirmation_internet", "")
        Dest = General.LireFichierINI(General.IniFile, "GENERAL", "Confirmation_autre", "")

        ' An address passed by the caller takes precedence. Yes replaces Label with it and falls
        ' through to the internet section, while No exits.
        If strAdresseConfirmation <> "" Then
            Dim strConfirmation As String

            strConfirmation = Traduire("La confirmation par Internet pour ce serveur est définie par l'adresse suivante : ") & vbCrLf
            strConfirmation = strConfirmation & strAdresseConfirmation & vbCrLf
            strConfirmation = strConfirmation & Traduire("Souhaitez-vous la lancer maintenant ?") & vbCrLf

            Dim RepConfirmation As DialogResult
            RepConfirmation = XtraMessageBox.Show(strConfirmation, Traduire("Confirmation par Internet"), MessageBoxButtons.YesNo, MessageBoxIcon.Information)

            If RepConfirmation = MsgBoxResult.Yes Then
                Label = strAdresseConfirmation
            ElseIf RepConfirmation = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            ' When both defaults are set, the user picks: Yes for the browser, No for the other
            ' application, Cancel to stop. When only one is set, it is used without asking.
            If Label <> "" And Dest <> "" Then
                Dim strConfirmation As String = "La confirmation par Internet pour ce serveur est définie par défaut."
                strConfirmation &= " Souhaitez-vous la lancer maintenant ?" & vbCrLf
                strConfirmation &= "Cliquez sur OUI pour lancer la connexion internet." & vbCrLf
                strConfirmation &= "Cliquez sur NON pour lancer une autre application."

                Dim RepConfirmation As DialogResult
                RepConfirmation = XtraMessageBox.Show(strConfirmation, "Télétransmission", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If RepConfirmation = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf RepConfirmation = MsgBoxResult.Yes Then
                    GoTo Confirmation_par_internet
                ElseIf RepConfirmation = MsgBoxResult.No Then
                    GoTo Confirmation_par_autre
                End If
            ElseIf Label <> "" Then
                GoTo Confirmation_par_internet
            ElseIf Dest <> "" Then
                GoTo Confirmation_par_autre
            End If
        End If

Confirmation_par_internet:

        ' A throwaway .htm file is written only so FindExecutable can return the program
        ' associated with .htm files. It is deleted before and after use.
        Dir = System.Windows.Forms.Application.StartupPath & "\temp.htm"
        If Microsoft.VisualBasic.FileSystem.Dir(Dir, FileAttribute.Normal) <> "" Then Kill(Dir)

        File = FreeFile()
        FileOpen(File, Dir, OpenMode.Output)

        WriteLine(File, "<HTML><\HTML>")
        FileClose(File)

        ' FindExecutable writes the executable path into this 255-character buffer, and Trim then
        ' removes the unused padding.
        Dim strAppli As String : strAppli = New String(CChar(" "), 255)
        Dim strParametres As String = ""
        Dim Res As Integer = FindExecutable(Dir, strParametres, strAppli)
        strAppli = Trim(strAppli)

        If Microsoft.VisualBasic.FileSystem.Dir(Dir, FileAttribute.Normal) <> "" Then Kill(Dir)

        ' A FindExecutable return below 32 is treated as failure to find a browser.
        If Res < 32 Or IsNothing(strAppli) Then
            XtraMessageBox.Show("Le navigateur Internet n'a pu être trouvé !", "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The browser is started with Label as its argument, so it opens the confirmation address.
        Resp = ShellExecute(Ma_feuille.Handle.ToInt32, "Open", strAppli, Label, strParametres, 1)
        Exit Sub

Confirmation_par_autre:

        Dir = ""
        ' This scans Dest backwards for the last backslash to get the working directory. Example:
        ' "C:\Appli\prog.exe" gives "C:\Appli"; with no backslash, Dir stays empty.
        For L = Len(Dest) To 1 Step -1
            If Mid(Dest, L, 1) = "\" Then
                Dir = Left(Dest, L - 1)
                Exit For
            End If
        Next L
        Resp = ShellExecute(Ma_feuille.Handle.ToInt32, "Open", Dest, "", Dir, 1)
        ' ShellExecute returns 2 when the file is not found and 3 when the path is not found. Both
        ' are turned into error 53 so the handler shows the "incorrect command line" message.
        If Resp = 2 Or Resp = 3 Then Err.Raise(53)
        Exit Sub

Erreur_Confirmation:

        ' Error 53 gets a specific message pointing to the general settings; any other error shows
        ' the runtime's own text.
        If Err.Number = 53 Then
            XtraMessageBox.Show("La ligne de commande de l'application à lancer est incorrecte !" & vbCr & "Veuillez corriger le chemin dans le paramétrage général.", "Confirmation de la télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            XtraMessageBox.Show(ErrorToString(), "Confirmation de la télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    '----------------------------------------------------------------------------------------------
    Public Sub AjoutDetailRemiseLCR(ByVal Nom_fichier As String)

        ' Nombre_Lcr counts remittance headers across the whole file. Nombre_Do_Lcr and
        ' Montant_Lcr hold the totals of the current remittance only and are reset at each "08"
        ' record.
        Dim Fichier As Integer
        Dim Ligne As String
        Dim Nombre_Lcr As Integer
        Dim Montant_Lcr As Long
        Dim Nombre_Do_Lcr As Integer
        Dim Monnaie As String

        Fichier = FreeFile()
        FileOpen(Fichier, Nom_fichier, OpenMode.Input)
        Try

        Nombre_Lcr = 0
        Montant_Lcr = 0
        Nombre_Do_Lcr = 0
        Monnaie = ""

        Do Until EOF(Fichier)

            Ligne = LineInput(Fichier)
            '
            'Selon la valeur de l'enregistrement prioritaire :
            '
            Select Case Left(Ligne, 2)
                Case "03" ' Enregistrement d'entete de remise

                    Nombre_Lcr = Nombre_Lcr + 1
                    ' The currency is one character at position 81, and only "E" is mapped (to
                    ' EUR).
                    Monnaie = Mid(Ligne, 81, 1)
                    Select Case Monnaie
                        Case "E"
                            Monnaie = "EUR"
                        Case Else
                            Monnaie = "(Monnaie non identifiée)"
                    End Select

                    Ecrit_CR("")
                    Ecrit_CR(Traduire("Remise n°") & Nombre_Lcr)
                    Ecrit_CR(Traduire("Nom émetteur :") & " " & Mid(Ligne, 31, 24))
                    ' The account is printed as three fields taken from positions 82–86, 87–91 and
                    ' 92–102.
                    Ecrit_CR(Traduire("Numéro de compte :") & " " & Mid(Ligne, 82, 5) & " " & Mid(Ligne, 87, 5) & " " & Mid(Ligne, 92, 11))
                    Ecrit_CR(Traduire("Référence remise :") & " " & Mid(Ligne, 150, 11))

                    Ecrit_Journal("", False)
                    Ecrit_Journal("Remise n°" & Nombre_Lcr, False)
                    Ecrit_Journal("Nom émetteur : " & Mid(Ligne, 31, 24), False)
                    Ecrit_Journal("Numéro de compte : " & Mid(Ligne, 82, 5) & " " & Mid(Ligne, 87, 5) & " " & Mid(Ligne, 92, 11), False)
                    Ecrit_Journal("Référence remise : " & Mid(Ligne, 150, 11), False)

                    ' The value date is optional and is printed only when its first two characters
                    ' are not blank. Both dates are DDMMYY fields shown as DD/MM/YY.
                    If Mid(Ligne, 119, 2) <> "  " Then
                        Ecrit_CR("Date de valeur : " & Mid(Ligne, 119, 2) & "/" & Mid(Ligne, 121, 2) & "/" & Mid(Ligne, 123, 2))
                        Ecrit_Journal("Date de valeur : " & Mid(Ligne, 119, 2) & "/" & Mid(Ligne, 121, 2) & "/" & Mid(Ligne, 123, 2), False)
                    End If
                    Ecrit_CR("Date de remise : " & Mid(Ligne, 25, 2) & "/" & Mid(Ligne, 27, 2) & "/" & Mid(Ligne, 29, 2))
                    Ecrit_Journal("Date de remise : " & Mid(Ligne, 25, 2) & "/" & Mid(Ligne, 27, 2) & "/" & Mid(Ligne, 29, 2), False)

                    Select Case Mid(Ligne, 79, 1)
                        Case "1"
                            Ecrit_Journal("Remise de LCR à l'escompte", False)
                            Ecrit_CR("Remise de LCR à l'escompte")
                        Case "2"
                            Ecrit_Journal("Remise de LCR à l'escompte valeur", False)
                            Ecrit_CR("Remise de LCR à l'escompte valeur")
                        Case "3"
                            Ecrit_Journal("Remise de LCR à l'encaissement", False)
                            Ecrit_CR("Remise de LCR à l'encaissement")
                    End Select

                Case "06", "07" ' Enregistrements de détail
                    ' Only "06" records count as drafts, but the amounts of both "06" and "07"
                    ' records are added to the total.
                    If Left(Ligne, 2) = "06" Then Nombre_Do_Lcr = Nombre_Do_Lcr + 1
                    ' The amount is a 12-character field in cents. Example: "000000012345" gives
                    ' 12345, which is later shown as 123.45.
                    Montant_Lcr = Montant_Lcr + Val(Mid(Ligne, 103, 12))
                Case "08"
                    Ecrit_Journal(Traduire("Nombre de traites : ") & Format(Nombre_Do_Lcr, "#####"), False)
                    ' The total is divided by 100 to turn cents into currency units for display.
                    Ecrit_Journal(Traduire("Montant total calculé : ") & Format(Montant_Lcr / 100, "### ### ### ##0.00") & " " & Monnaie, False)

                    Ecrit_CR(Traduire("Nombre de traites : ") & Format(Nombre_Do_Lcr, "#####"))
                    Ecrit_CR(Traduire("Montant total calculé : ") & Format(Montant_Lcr / 100, "### ### ### ##0.00") & " " & Monnaie)

                    ' Resetting here keeps each remittance's count and total separate when a file
                    ' holds several remittances.
                    Nombre_Do_Lcr = 0
                    Montant_Lcr = 0
            End Select

        Loop

        ' The closing separator is written once, after the last record, whatever number of
        ' remittances was found.
        Ecrit_CR("")
        Ecrit_CR("----------------------------------------------------")

        Ecrit_Journal("", False)
        Ecrit_Journal("----------------------------------------------------", False)

        Finally
            ' The handle is closed even when reading or report writing throws.
            FileClose(Fichier)
        End Try

    End Sub

End Module
