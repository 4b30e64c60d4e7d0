' Checks and rewrites fixed-length transmission files before sending, and validates their record
' structure. Conversion_Fichier samples the first 1824 bytes and uses where the first CRLF falls
' to pick a layout. It writes normalized records to a ".tmp" file beside the source, then copies
' that file back over the source. Verification_Fichier accepts or rejects a file by the prefix of
' its first line, asking the user unless GMode_automatique is set. Verification_Fichier_Factorem
' walks "01", "04"…, "09" record groups, checking counters, order and, for "tif", totals;
' TestFichierXML decides from the parameter card and first line whether a file is XML.
Option Explicit On

Partial Public Module Communication

    '************************************************************************************
    Function Conversion_Fichier(ByVal Fic_source As String, ByVal Longueur As Integer) As Boolean
        '************************************************************************************
        'Fonction qui controle si le fichier manipulé contient des bonnes informations 
        '************************************************************************************

        Dim Ligne_Format As String
        Dim pointeur As Integer '= Acces fichier
        Dim caractere As String
        Dim Res As Boolean

        ' FichierTemp receives the rewritten records and replaces Fic_source only at the very end,
        ' so an error before that final copy leaves the source as it was.
        Dim FichierTemp As String
        ' Inc counts records written in the no-line-break branch; zero there means nothing
        ' recognizable was found.
        Dim Inc As Integer
        Dim GestErrorStrg As String

        ' XML files and files isCFONB rejects bypass all control and report success.
        If isXML(Fic_source) Then Return True
        If Not isCFONB(Fic_source) Then Return True
        ' Only the exact value "FALSE" disables the control; an empty or any other value keeps it
        ' on.
        If General.LireFichierINI(General.IniFile, "GENERAL", "ActiverControleCFONB", "") = "FALSE" Then Return True

        ' Default result: every branch that ends normally or exits early returns True unless it
        ' sets False itself.
        Conversion_Fichier = True

        ' From here any runtime error jumps to GestError, which closes all files, deletes the temp
        ' file and returns False.
        On Error GoTo GestError

        FichierTemp = Fic_source & ".tmp"

        ' The temp file is opened in Append mode below, so a leftover one would put old records
        ' ahead of the new output.
        If Dir(FichierTemp) <> "" Then Kill(FichierTemp)

        ' The buffer length fixes how many bytes FileGet reads, so only the first 1824 bytes are
        ' sampled to locate the first CRLF.
        Ligne_Format = Space(1824)

        pointeur = FreeFile()
        FileOpen(pointeur, Fic_source, OpenMode.Binary, , , 1824)
        FileGet(pointeur, Ligne_Format, 1, False)
        FileClose(pointeur)

        ' For a file starting with "UNB" whose first CRLF lies before position Longueur+1 or is
        ' absent (InStr gives 0), TraitementFichierVCOMEdifact is called and the sample is read
        ' again, so the detection below sees the file as it stands after that call.
        If UCase(Left(Ligne_Format, 3)) = "UNB" Then
            If InStr(Ligne_Format, vbCrLf) < Longueur + 1 Then 'Saut de ligne non encore traités
                TraitementFichierVCOMEdifact(Fic_source, FichierTemp, Longueur)
                pointeur = FreeFile()
                FileOpen(pointeur, Fic_source, OpenMode.Binary, , , 1824)
                FileGet(pointeur, Ligne_Format, 1, False)
                FileClose(pointeur)
            End If
        End If

        'Detection du type de retour chariot utilisé 
        Select Case InStr(Ligne_Format, vbCrLf)
            ' Cases are tried in order: a CRLF at position 81 (80-character lines) lands here even
            ' when Longueur is 80, before the generic ranges below are tested.
            Case 81
                If Longueur = 160 Then 'Format 160 : concatenation de 2 lignes
                    Dim Num_ligne As Integer
                    Dim Reste As Integer
                    Dim Ligne_1 As String
                    Dim Ligne_2 As String

                    Num_ligne = 0
                    Reste = 0
                    Ligne_2 = ""
                    Ligne_1 = ""

                    pointeur = FreeFile()
                    FileOpen(pointeur, Fic_source, OpenMode.Input)
                    Dim pointeur2 As Integer
                    pointeur2 = FreeFile()
                    FileOpen(pointeur2, FichierTemp, OpenMode.Append)

                    Do Until EOF(pointeur)

                        Ligne_2 = LineInput(pointeur)

                        ' Short lines are padded to 80 so each half of a pair keeps its column
                        ' positions; longer lines are not truncated.
                        If Len(Ligne_2) < 80 Then
                            Ligne_2 = Ligne_2 & Space(80 - Len(Ligne_2))
                        End If

                        Num_ligne = Num_ligne + 1

                        Reste = Num_ligne Mod 2

                        'Ecriture des lignes dans le fichier temporaire
                        If Reste = 0 Then
                            PrintLine(pointeur2, Ligne_1 & Ligne_2)
                        End If

                        ' Ligne_1 keeps the previous line; it is written only when the next line
                        ' completes a pair.
                        Ligne_1 = Ligne_2

                    Loop

                    ' An odd line count leaves the last line unpaired; it is completed with a
                    ' blank half.
                    If Reste <> 0 Then
                        PrintLine(pointeur2, Ligne_1 & Space(80))
                    End If

                    FileClose(pointeur2)
                    FileClose(pointeur)
                Else 'Autre format : saut de ligne à supprimer
                    ' Any other length with 80-character lines: the file is first scanned and left
                    ' as is if every line already has exactly Longueur characters.
                    Dim Ligne_2 As String
                    Ligne_2 = ""
                    Res = True

                    ' concatene les lignes séparées par des sauts de ligne dans 
                    ' le fichier Fic_source et mettre le résultat dans fichier_tempo2
                    pointeur = FreeFile()
                    FileOpen(pointeur, Fic_source, OpenMode.Input)

                    Do Until EOF(pointeur)
                        Ligne_2 = LineInput(pointeur)
                        ' The first line of the wrong length stops the scan and forces a rewrite
                        ' of the whole file.
                        If Len(Ligne_2) <> Longueur Then
                            ' Format incorrect
                            Res = False
                            Exit Do
                        End If
                    Loop

                    FileClose(pointeur)

                    ' Exit Function here skips the copy-back, returning the default True with the
                    ' source unchanged.
                    If Res = True Then
                        'le fichier a le bon format on ne fait rien
                        Exit Function
                    Else
                        'le fichier a le mauvais  on le met au bon format
                        FileOpen(pointeur, Fic_source, OpenMode.Input)
                        Dim pointeur2 As Integer
                        pointeur2 = FreeFile()
                        FileOpen(pointeur2, FichierTemp, OpenMode.Append)

                        Do While Not EOF(pointeur)
                            Ligne_2 = LineInput(pointeur)
                            ' Short lines are padded to Longueur; lines that are too long are
                            ' written as they are, and empty lines become blank records.
                            If Len(Ligne_2) < Longueur Then
                                Ligne_2 = Ligne_2 & Space(Longueur - Len(Ligne_2))
                            End If
                            ' Ecriture de la ligne dans le fichier temporaire 
                            PrintLine(pointeur2, Ligne_2)
                        Loop

                        FileClose(pointeur2)
                        FileClose(pointeur)
                    End If
                End If

            ' Reached when the sample has no CRLF at all, or the first CRLF lies beyond one record
            ' (e.g. Longueur 120 with a CRLF at 200): the file is treated as a continuous stream
            ' cut into blocks of Longueur characters.
            Case 0, Is > Longueur + 1 'Pas de saut de ligne (mais des blocs continus)

                Dim Ligne_2 As String
                Ligne_2 = ""

                'On par du principe que le premier caracrere n'est pas un saut de ligne
                caractere = Space(1)

                Inc = 0

                'concatene les caracteres jusqu'à ce qu'on obtienne un bloc (ou enregistrement) complet
                'mettre le resultat dans fichier_tempo2

                Dim pointeurS As Integer
                Dim fichierOUT As Integer
                ' Seq is the 1-based byte position given to FileGet; since caractere is one
                ' character long, each call reads exactly one byte.
                Dim Seq As Integer
                Seq = 1
                pointeurS = FreeFile()

                ' Binary mode makes CR and LF bytes arrive like any other byte instead of ending a
                ' line, so they can be filtered out.
                FileOpen(pointeurS, Fic_source, OpenMode.Binary)

                fichierOUT = FreeFile()
                FileOpen(fichierOUT, FichierTemp, OpenMode.Append)

                Do While Not EOF(pointeurS)
                    FileGet(pointeurS, caractere, Seq, False)

                    ' Le bloc ne doit pas contenir de saut de ligne
                    If caractere <> vbLf And caractere <> vbCr Then Ligne_2 = Ligne_2 & caractere

                    ' A block is complete once it holds Longueur characters without CR or LF; a
                    ' trailing block shorter than Longueur at the end of the file is never
                    ' written.
                    If Len(Ligne_2) = Longueur Then
                        'cas particulier si le bloc commence par un blanc
                        If Left(Ligne_2, 1) = " " And Longueur <> 80 And Longueur <> 160 And Longueur <> 240 Then
                            PrintLine(fichierOUT, Ligne_2)
                            Inc = Inc + 1
                        End If

                        ' ON NE PREND PAS EN COMPTE LES ENREG DEBUT/FIN DE TRANSMISSION
                        ' (ICI ON VEUT UN FICHIER PLAT)
                        Select Case Left(Ligne_2, 1)
                            ' Only blocks whose first character is a digit are kept; any other
                            ' first character drops the block silently.
                            Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "0"
                                ' Ecriture d'un enregistrement dans le fichier fichier_tempo2
                                PrintLine(fichierOUT, Ligne_2)
                                Inc = Inc + 1
                            Case Else
                        End Select

                        ' Reset so the next byte starts a new block.
                        Ligne_2 = ""
                    End If

                    Seq = Seq + 1

                Loop

                FileClose(fichierOUT)
                FileClose(pointeurS)

                ' No block kept means the layout was not recognized: the temp file is removed, the
                ' user is warned and False is returned without touching the source.
                If Inc = 0 Then
                    Conversion_Fichier = False
                    If Dir(FichierTemp) <> "" Then Kill(FichierTemp)

                    Dim Msg As String
                    Msg = "La conversion du fichier " & Fic_source & " s'est mal déroulée."
                    Msg &= vbCrLf & "Le format du fichier est incorrect."
                    DevExpress.XtraEditors.XtraMessageBox.Show(Msg, "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return Conversion_Fichier
                End If

            ' Remaining case: the first CRLF is at most at Longueur+1, i.e. lines no longer than
            ' Longueur, such as a CRLF at 121 for full 120-character lines.
            Case Is <= Longueur + 1
                'Saut de ligne en fin de ligne
                Dim Ligne_2 As String
                Ligne_2 = ""

                Res = True

                ' concatene les lignes séparées par des sauts de ligne dans 
                ' le fichier Fic_source et mettre le résultat dans fichier_tempo2
                pointeur = FreeFile()
                FileOpen(pointeur, Fic_source, OpenMode.Input)

                Do Until EOF(pointeur)
                    Ligne_2 = LineInput(pointeur)
                    If Len(Ligne_2) <> Longueur Then
                        ' Format incorrect
                        Res = False
                        Exit Do
                    End If
                Loop

                FileClose(pointeur)

                ' As in the 80-column branch, a file whose lines all match Longueur is left
                ' untouched and True is returned.
                If Res = True Then
                    'le fichier a le bon format on ne fait rien
                    Exit Function
                Else
                    'le fichier a le mauvais  on le met au bon format
                    pointeur = FreeFile()
                    FileOpen(pointeur, Fic_source, OpenMode.Input)
                    Dim pointeur2 As Integer
                    pointeur2 = FreeFile()
                    FileOpen(pointeur2, FichierTemp, OpenMode.Append)

                    Do While Not EOF(pointeur)
                        Ligne_2 = LineInput(pointeur)
                        ' Unlike the 80-column branch, empty lines are dropped here rather than
                        ' turned into blank records.
                        If Len(Ligne_2) <> 0 Then ' ne récupère que les lignes non vides
                            If Len(Ligne_2) < Longueur Then
                                Ligne_2 = Ligne_2 & Space(Longueur - Len(Ligne_2))
                            End If
                            ' Ecriture de la ligne dans le fichier temporaire 
                            PrintLine(pointeur2, Ligne_2)
                        End If
                    Loop

                    FileClose(pointeur2)
                    FileClose(pointeur)
                End If
        End Select

        ' Only reached after a rewrite: the normalized temp file replaces the source and is then
        ' deleted.
        FileCopy(FichierTemp, Fic_source)

        Kill(FichierTemp)

        Exit Function

GestError:
        ' FileClose with no arguments closes every file opened with FileOpen, whichever branch
        ' failed.
        FileClose()

        If Dir(FichierTemp) <> "" Then Kill(FichierTemp)

        Conversion_Fichier = False

        GestErrorStrg = ErrorToString()

        If GestErrorStrg <> "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(GestErrorStrg, "Télétransmission", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        Else
            ' Error 70 is the Visual Basic "Permission denied" error; a path starting with "A"
            ' gets a message about a write-protected diskette.
            If Err.Number = 70 Then
                If Left(Fic_source, 1) = "A" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Le fichier " & LTrim(RTrim(Fic_source)) & " est inaccessible. Vérifiez que la disquette n'est pas protégée en écriture.", "Télétransmission", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Le fichier" & LTrim(RTrim(Fic_source)) & " est inaccessible. La télétransmission ne peut avoir lieu.", "Télétransmission", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("L'erreur " & ErrorToString() & " est intervenue", "Télétransmission", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            End If
        End If

    End Function
    '************************************************************************************
    Function Verification_Fichier(ByVal Fichier As String) As Boolean
        '************************************************************************************
        'Verifie si la première ligne de la séquence est reconnue
        '************************************************************************************
        Dim Ligne As String
        Dim Cpt As Integer

        ' XML files skip the prefix check.
        If isXML(Fichier) Then Return True

        Cpt = FreeFile()
        FileOpen(Cpt, Fichier, OpenMode.Input)

        ' LineInput fails on an empty file; the file is closed before the error is passed on to
        ' the caller.
        Try
            Ligne = LineInput(Cpt)
        Catch
            FileClose(Cpt)
            Throw
        End Try

        ' The file is accepted when its first line starts with one of these prefixes, e.g. "03…"
        ' or "UNB…"; the comparison is case-sensitive.
        If Left(Ligne, 2) = "03" Or Left(Ligne, 4) = "EOCA" Or _
           Left(Ligne, 2) = "01" Or Left(Ligne, 2) = "04" Or Left(Ligne, 2) = "09" Or Left(Ligne, 1) = "H" Or Left(Ligne, 3) = "UNB" Then
            Verification_Fichier = True
        Else
            Verification_Fichier = False
        End If

        FileClose(Cpt)

        If Verification_Fichier = False Then
            ' In automatic mode an unrecognized file is refused silently; otherwise the user
            ' decides whether to send it anyway.
            If GMode_automatique = True Then
                'pas d'affichage
            Else
                Select Case DevExpress.XtraEditors.XtraMessageBox.Show("La structure du fichier " & Fichier & " est inconnue. Souhaitez-vous effectuer l'envoi ?", "Télétransmission", MessageBoxButtons.YesNo)
                    Case MsgBoxResult.Yes
                        Return True
                    Case MsgBoxResult.No
                        Return False
                End Select
            End If
        End If

    End Function
    '************************************************************************************
    Function Verification_Fichier_Factorem(ByVal Fichier As String, ByVal typ As String) As Boolean
        '************************************************************************************

        Dim FichierIN As String 'Sauvegarde fichier source
        Dim FichierOUT As String 'Sauvegarde fichier source
        Dim Cpt As Integer
        Dim Ligne As String
        Dim Identifiant As String
        Dim DP1 As Char
        Dim DP2 As Char
        Dim Code As String
        Dim retourLigne As String
        Dim Longueur As Integer
        Dim offsetpos As Integer
        Dim codeAppli As Short, hastot As Integer
        Dim msg As String
        Dim detectdebut As Boolean
        Dim rubid As String

        rubid = Space(2)
        On Error GoTo GestError

        ' Two copies are made: FichierIN is read line by line, and FichierOUT is opened with
        ' one-byte records to read single characters at absolute positions, so the source itself
        ' is only read by FileCopy.
        FichierIN = Fichier & ".x~~"
        If Dir(FichierIN) <> "" Then
            Kill(FichierIN)
        End If
        FileCopy(Fichier, FichierIN)

        FichierOUT = Fichier & ".y~~"
        If Dir(FichierOUT) <> "" Then
            Kill(FichierOUT)
        End If
        FileCopy(Fichier, FichierOUT)

        retourLigne = vbCrLf

        'appliquer les controle spécifiqe des entêtes
        If typ = "oca" Then
            Longueur = 502
            offsetpos = 12
            Identifiant = ""
            rubid = ""
            codeAppli = 9
        ElseIf typ = "tif" Then
            Longueur = 162
            offsetpos = 3
            Identifiant = ""
            rubid = ""
            hastot = 0
            codeAppli = 0
        End If

        'ouvrir le fichier et le lire caractaire par caractaire
        Cpt = FreeFile() 'fichier original
        FileOpen(Cpt, FichierIN, OpenMode.Input)
        Dim pointeurS As Integer
        pointeurS = FreeFile() 'fichier sans retour chariot adapté au trt
        FileOpen(pointeurS, FichierOUT, OpenMode.Random, , , 1)
        ' rsrecord is the expected 1-based line number; i is the byte offset where the next record
        ' starts, which holds only if every record occupies exactly Longueur bytes.
        Dim rsrecord, i As Integer
        Dim wtotal As Integer
        i = 0
        rsrecord = 1
        ' detectdebut True means outside a group, where "01" must come next; "01" opens a group,
        ' "04" records follow, and "09" closes it.
        detectdebut = True
        Do Until EOF(Cpt)
            Ligne = LineInput(Cpt)
            i = i + Longueur
            ' For "oca", with codeAppli 9, the identifier is columns 10 and 11; for "tif" it is
            ' columns 1 and 2.
            Identifiant = Mid(Ligne, 1 + codeAppli, 2)

            If Val(Mid(Ligne, offsetpos, 6)) <> rsrecord Then
                msg = "Erreur de séquence du compteur en position " & offsetpos & " à " & offsetpos + 5 & " sur la " & rsrecord & "eme ligne du fichier :" & vbCrLf & Fichier
                GoTo GestError
            End If

            FileGet(pointeurS, DP1, i + 1 + codeAppli)
            FileGet(pointeurS, DP2, i + 2 + codeAppli)

            Code = DP1 & DP2
            Select Case Identifiant
                Case "01"
                    If detectdebut = False Then
                        msg = "Erreur de séquence des enregistrements en position " & 1 + codeAppli & " à " & 2 + codeAppli & " sur la " & rsrecord & "eme ligne du fichier :" & retourLigne & Fichier
                        GoTo GestError
                    Else
                        detectdebut = False
                    End If
                    ' After "01", the next record must be "04".
                    If Code <> "04" Then
                        'chercher si le code est un debut 04
                        msg = "Erreur de séquence des enregistrements en position " & 1 + codeAppli & " à " & 2 + codeAppli & " sur la " & rsrecord + 1 & "eme ligne du fichier :" & retourLigne & Fichier
                        GoTo GestError
                    End If

                Case "04"

                    'chercher la détection de la séquence 04 ZB 09 correcte
                    If detectdebut = True Then
                        msg = "Erreur de séquence des enregistrements en position " & 1 + codeAppli & " à " & 2 + codeAppli & " sur la " & rsrecord & "eme ligne du fichier :" & retourLigne & Fichier
                        GoTo GestError
                    Else
                        ' After "04", another "04" or the closing "09" must follow; each accepted
                        ' "04" adds one to hastot and its amount in columns 146-160 to wtotal.
                        If Code <> "09" And Code <> "04" Then
                            msg = "Erreur de séquence des enregistrements en position " & 1 + codeAppli & " à " & 2 + codeAppli & " sur la " & rsrecord + 1 & "eme ligne du fichier :" & retourLigne & Fichier
                            GoTo GestError
                        Else
                            hastot = hastot + 1
                            ' For "tif", a thousandth "04" in one group stops the check.
                            If typ = "tif" And hastot > 999 Then
                                msg = "Il ne peut y avoir plus de 998 factures dans une même remise. Erreur dans le fichier :" & retourLigne & Fichier
                                GoTo GestError
                            End If
                            wtotal = wtotal + Val(Mid(Ligne, 146, 15))
                        End If
                    End If

                Case "09" 'enreg de terminaison 
                    'chercher la détection de la séquence 04 ZB 09 correcte
                    If detectdebut = True Then
                        msg = "Erreur de séquence des enregistrements en position " & 1 + codeAppli & " à " & 2 + codeAppli & " sur la " & rsrecord & "eme ligne du fichier :" & retourLigne & Fichier
                        GoTo GestError
                    Else
                        detectdebut = True
                        ' After "09", the next record must open a new group, so "04" or "09" is
                        ' rejected.
                        If Code = "09" Or Code = "04" Then
                            msg = "Erreur de séquence des enregistrements en position " & 1 + codeAppli & " à " & 2 + codeAppli & " sur la " & rsrecord + 1 & "eme ligne du fichier :" & retourLigne & Fichier
                            GoTo GestError
                        Else
                            'controler la somme total                            
                            'controler le nombre
                            'réinitialiser le controleur
                            If typ = "tif" Then
                                ' For "tif", the "09" record must carry the summed amount in
                                ' columns 146-160 and the count of "04" records in columns
                                ' 131-145; three invoices of 100 require 300 and 3.
                                If wtotal <> Val(Mid(Ligne, 146, 15)) Then
                                    msg = "Erreur de calcul du total en position 146 à 160 sur la " & rsrecord & "eme ligne du fichier :" & retourLigne & Fichier
                                    GoTo GestError
                                End If
                                If hastot <> Val(Mid(Ligne, 131, 15)) Then
                                    msg = "Erreur de calcul du nombre de factures en position 131 à 145 de l'enregistement 09 sur la " & rsrecord & "eme ligne du fichier :" & retourLigne & Fichier
                                    GoTo GestError
                                End If
                            End If
                        End If
                        ' Counters are reset for the next group.
                        hastot = 0
                        wtotal = 0
                    End If

                ' Any other identifier ends the check.
                Case Else
                    msg = "Entête inconnue dans le fichier " & Fichier
                    GoTo GestError

            End Select

            rsrecord = rsrecord + 1
        Loop
        FileClose(Cpt)
        FileClose(pointeurS)
        If Dir(FichierIN) <> "" Then
            Kill(FichierIN)
        End If
        If Dir(FichierOUT) <> "" Then
            Kill(FichierOUT)
        End If
        ' Both working copies are removed on success.
        Return True

GestError:
        FileClose(Cpt)
        FileClose(pointeurS)
        If Dir(FichierIN) <> "" Then
            Kill(FichierIN)
        End If
        If Dir(FichierOUT) <> "" Then
            Kill(FichierOUT)
        End If
        ' A GoTo from the checks above raises no runtime error, so ErrorToString() is empty and
        ' the specific msg is shown; a runtime error shows its own message instead.
        If ErrorToString() <> "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ErrorToString(), "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(msg, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If
        Return False
    End Function
    '************************************************************************************  

    Function TestFichierXML(ByVal Operation As TOperation) As Boolean
        '************************************************************************************
        Try
            ' A parameter card starting with "R" is never treated as XML.
            If Left(Operation.CarteParametre, 1) = "R" Then
                Return False
            End If

            ' Only "A" cards are inspected: the file is XML when its first line contains "<?xml"
            ' in any letter case; other prefixes fall through and return False.
            If Left(Operation.CarteParametre, 1) = "A" Then
                Dim Nbr As Integer
                Dim Ligne As String

                Nbr = FreeFile()
                FileOpen(Nbr, Operation.Fichier, OpenMode.Input)
                Try
                    Ligne = LineInput(Nbr)
                Finally
                    ' Finally releases the file number even when the read fails; the outer Catch
                    ' then turns that failure into False.
                    FileClose(Nbr)
                End Try

                ' InStr returns the match position, and any nonzero position counts as True.
                If InStr(Ligne, "<?xml", CompareMethod.Text) Then
                    Return True
                Else
                    Return False
                End If

            End If

        Catch ex As Exception
            Return False
        End Try


    End Function

End Module
