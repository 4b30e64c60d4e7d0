Public Module Edifact

    Function IsEdifact(ByVal strCheminFichier As String) As Boolean
        Try
            Dim srFichier As New IO.StreamReader(strCheminFichier)
            ' The array holds 11 characters; unread slots stay as null characters, which the
            ' prefix test ignores.
            Dim arrCaracteres(10) As Char
            ' ReadBlock can return fewer than 10 characters for a short file. A file with fewer
            ' than 3 characters then fails the test.
            srFichier.ReadBlock(arrCaracteres, 0, 10)
            srFichier.Close()
            Dim strData As String = ""
            For i = 0 To arrCaracteres.Length - 1
                strData &= arrCaracteres(i)
            Next
            ' Only the first segment tag is checked; the rest of the file is not validated.
            If strData.StartsWith("UNB") Then
                Return True
            Else
                Return False
            End If
        Catch er As Exception
            ' Any error, including a missing or locked file, is reported as not EDIFACT.
            Return False
        End Try
    End Function


    Sub LoadEdifactDansTransmission(ByVal strCheminFichier As String, _
                        ByRef dtTableTransmission As DataTable)
        Using objLecteurFichierEdifact As New IO.StreamReader(strCheminFichier)
            ' une seule ligne
            Dim chaineLigne As String
            ' Only the first line is read, so the whole interchange must sit on one line; anything
            ' on later lines is ignored.
            chaineLigne = objLecteurFichierEdifact.ReadLine

            ' On sépare la ligne en tableau de message Edifact
            Dim arrStringMessage = SplitEdifact(chaineLigne, "'"c)

            ' on memorise les index de chaque debut de nouveau message Edifact
            Dim arrIndex As New List(Of Integer)
            Dim intIndexTemporaire As Integer = 0
            ' Every segment advances the counter, so arrIndex holds positions in arrStringMessage.
            ' For "UNB'UNH'DTM'UNT'UNH'", arrIndex is {1, 4}.
            For Each strMessageEdifact In arrStringMessage
                If strMessageEdifact.StartsWith("UNH") Then
                    arrIndex.Add(intIndexTemporaire)
                End If
                intIndexTemporaire += 1
            Next


            ' On va créer une ligne par nouveau message Edifact
            For intCpt = 0 To arrIndex.Count - 1

                ' On cree une nouvelle ligne
                Dim objNouvelleLigneTransmission As DataRow = dtTableTransmission.NewRow

                ' on initialise les champs connus de la ligne
                objNouvelleLigneTransmission("NOM_FICHIER") = IO.Path.GetFileName(strCheminFichier)
                objNouvelleLigneTransmission("CHEMIN_COMPLET_FICHIER") = strCheminFichier
                objNouvelleLigneTransmission("TYPE_FICHIER") = "Virement commercial Edifact"
                objNouvelleLigneTransmission("TYPE_REMISE") = "Virement commercial Edifact"
                objNouvelleLigneTransmission("CODE_ENREGISTREMENT") = "UNB"
                objNouvelleLigneTransmission("CODE_OPERATION") = "UNB"
                ' Numbering restarts at 1 for each file, so ID_REMISE identifies a message only
                ' within its file.
                objNouvelleLigneTransmission("ID_REMISE") = intCpt + 1
                ' Always 1 because each UNH message yields exactly one row.
                objNouvelleLigneTransmission("NB_OPERATIONS") = 1

                ' on calcule les index pour selectionner les messages couants
                Dim intIndexDebut As Integer = arrIndex(intCpt) + 1
                ' The range ends on the next UNH segment itself, which matches no case, or on the
                ' last element for the final message. With UNH at 1 and 4 in six elements, message
                ' one scans 2 to 4 and message two scans 5 only.
                Dim intIndexFin As Integer = If(intCpt >= arrIndex.Count - 1, arrStringMessage.Length - 1, arrIndex(intCpt + 1))

                ' la boucle qui parcours chaque champ du message Edifact
                For intCptMessageEdifact = intIndexDebut To intIndexFin

                    ' on lit le champ courant
                    Dim arrChampEdifact = SplitEdifact(arrStringMessage(intCptMessageEdifact), "+"c)

                    ' Selon le type de champ on lance le traitement
                    Select Case arrChampEdifact(0)

                        Case "DTM"
                            ' Une date dans la norme Edifact
                            Dim arrDate = arrChampEdifact(1).Split(":")
                            ' Only qualifier 203 is kept; any other DTM in the message is ignored.
                            If arrDate(0) = "203" Then ' on ne traite que la date d'echeance
                                objNouvelleLigneTransmission("DATE_ECHEANCE") = Edifact.GetDateTimeEdifact(arrDate(1))
                            End If

                            ' on s'arrete ici dans le traitement du champ DTM
                            Exit Select

                        Case "RFF"
                            ' Reference
                            Dim arrReference = arrChampEdifact(1).Split(":")
                            If arrReference(0) = "CR" Then ' le code reference donneur d'ordre
                                objNouvelleLigneTransmission("REF_OPERATION") = arrReference(1)
                            End If

                            ' on s'arrete ici dans le traitement du champ RFF
                            Exit Select
                        Case "MOA"

                            ' Le montant
                            Dim arrMontant = arrChampEdifact(1).Split(":")
                            If arrMontant(0) = "9" Then ' c'est le montant des virements local
                                objNouvelleLigneTransmission("MONTANT_OPERATION") = Communication.TransformeCDec(arrMontant(1), 0D)
                                ' The MOA value must have a third component for the currency, or
                                ' indexing arrMontant(2) throws.
                                objNouvelleLigneTransmission("VIR_DEVISE") = arrMontant(2)
                            End If

                            ' on s'arrete ici dans le traitement du champ MOA
                            Exit Select
                        Case "FII"
                            ' Les remises bénéficiaires , operant et remettant
                            Select Case arrChampEdifact(1)
                                Case "BF" ' le bénéficiaire 
                                    ' The account is the first ':' component of the third element.
                                    ' It is then stored split into bank, branch, account and key
                                    ' columns.
                                    Dim objRib As String = arrChampEdifact(2).Split(":")(0)
                                    objNouvelleLigneTransmission("DOS_CB") = Communication.GetCodeBanqueFromRIB(objRib)
                                    objNouvelleLigneTransmission("DOS_CG") = Communication.GetCodeGuichetFromRIB(objRib)
                                    objNouvelleLigneTransmission("DOS_COMPTE") = Communication.GetNumeroDeCompteFromRIB(objRib)
                                    objNouvelleLigneTransmission("DOS_CLERIB") = Communication.GetClefRibFromRIB(objRib)

                                    ' on s'arrete ici dans le traitement du champ FII qualifiant BF
                                    ' cela veut dire que l'on n'exécute pas les opérations sur le rib OP
                                    ' sous jacent
                                    Exit Select
                                Case "OR" ' l'opérant
                                    ' Unlike the beneficiary, the ordering account is stored
                                    ' whole, as one formatted string.
                                    objNouvelleLigneTransmission("RIB_OPERANT") = Communication.GeneralFormaterRIB(arrChampEdifact(2).Split(":")(0))
                            End Select


                        Case "NAD"
                            ' test si nom complet
                            Select Case arrChampEdifact(1)
                                Case "BE" 'BE : Nom complet de la partie remettant
                                    ' The name is read from the fifth '+' element, so the segment
                                    ' must have at least five elements.
                                    objNouvelleLigneTransmission("RAISON_SOCIALE") = arrChampEdifact(4)
                                Case "OY" ' on prend plutot le nom de la rubrique OY en 3-4
                                    objNouvelleLigneTransmission("NOM_OPERANT") = arrChampEdifact(4)
                            End Select

                    End Select

                Next

                ' on ajoute cette ligne dans la table
                dtTableTransmission.Rows.Add(objNouvelleLigneTransmission)

            Next

        End Using


    End Sub

    ' La date edifact est de la forme AAAAMMJJHHMM
    Function GetDateTimeEdifact(ByVal strDTM As String) As DateTime
        ' Shorter values return DateTime.MinValue, which is then stored as the due date.
        If strDTM.Length < 8 Then Return DateTime.MinValue
        Dim dtNow As DateTime = Now
        ' The implicit String to Integer conversions throw on non-digit text.
        Dim intAFF1 As Integer = strDTM.Substring(0, 4)
        Dim intMMDD1 As Integer = strDTM.Substring(4, 2)
        Dim intJJ1 As Integer = strDTM.Substring(6, 2)
        Dim intHH1 As Integer = 0
        Dim intMM1 As Integer = 0

        ' The time is read only when the value has exactly 12 characters. Lengths 8 to 11 or over
        ' 12 give midnight.
        If strDTM.Length = 12 Then
            intHH1 = strDTM.Substring(8, 2)
            intMM1 = strDTM.Substring(10, 2)
        End If


        ' An impossible month or day makes the Date constructor throw.
        Return New Date(intAFF1, intMMDD1, intJJ1, intHH1, intMM1, 0)

    End Function

    ' Dans le tableau ci dessous, vous trouverez les valeurs disponibles pour l'EMETTEUR de la remise:

    ' Code Qualifiant
    ' 1      DUNS (Dun & Bradstreet)
    ' 5      SIRET/INSEE
    ' 9      DUNS (Dun & Bradstreet)
    '14      EAN (Association européenne de numérotation des articles)
    '22      SIRET/INSEE
    '30      ISO 6523
    Function GetQualifiantCodeIdentification(ByVal strQualifiant As String) As String
        Select Case strQualifiant
            ' Qualifiers 1 and 9 give the same label, as do 5 and 22.
            Case "1", "9"
                Return "DUNS (Dun & Bradstreet)"
            Case "5", "22"
                Return "SIRET/INSEE"
            Case "14"
                Return "EAN (Association européenne de numérotation des articles)"
            Case "30"
                Return "ISO 6523"
            Case Else
                ' Unknown or empty qualifiers yield an empty label.
                Return ""
        End Select
    End Function

    Sub LoadEdifactPourEdition(ByVal strFichier As String, _
                               ByRef dtEntete As DataTable, _
                               ByRef dtDetail As DataTable)

        ' A - On prépare la structure des 2 datatables
        dtEntete = New DataTable
        dtEntete.Columns.Add("EMETTEUR_QUALIFIANT") '(UNB-S001-02-2)  = PRESENCE DE = 
        dtEntete.Columns.Add("EMETTEUR_ID") '(UNB-S001-01-1)  = 58642 = 
        dtEntete.Columns.Add("DESTINATAIRE_QUALIFIANT") '(UNB-S001-02-2)  = PRESENCE DE = 
        dtEntete.Columns.Add("DESTINATAIRE_ID") '(UNB-S001-01-1)  = 58642 = 
        dtEntete.Columns.Add("DATE") '(UNB-S004-01-1)  = 091020 = 
        dtEntete.Columns.Add("HEURE") '(UNB-S004-02-1)  = 0510 = 
        dtEntete.Columns.Add("REFERENCE") '(UNB-0020)  = 001020050900005 = ;
        ' Detail dates and amounts are typed here, unlike the header columns, which hold strings.
        dtDetail = New DataTable
        dtDetail.Columns.Add("VIR_DATE", GetType(DateTime))
        dtDetail.Columns.Add("VIR_REFERENCE")
        dtDetail.Columns.Add("VIR_MONTANT", GetType(Decimal))
        dtDetail.Columns.Add("VIR_DEVISE")
        dtDetail.Columns.Add("VIR_COMPTE_BENEF")
        dtDetail.Columns.Add("VIR_COMPTE_DEB")
        dtDetail.Columns.Add("VIR_NOM_BENEF")
        dtDetail.Columns.Add("VIR_NOM_DEB")

        ' B - Exemple de structure UNB d'un fichier Euro 120 ( code 01 = constant )
        ' UNB+UNOA:2+58642:5+581858:14+061031:0841+0610310841100123'
        '     UNB = CODE SEGMENT = CONSTANT 
        '     +   = SEPARATEUR DE DONNEE = CONSTANT ( usuel )
        '     UNOA= SYNTAXE IDENTIFIER = CONSTANT
        '     -S001 ... = composite d'identification de la syntaxe de l'emetteur du message
        '                     -S001-01-1  =  Syntax identifier  = CONSTANT = UNOA
        '                     -S001-02-2  =  Syntax version number   = CONSTANT = 2
        '     :   = SEPARATEUR DE DONNEEE DANS LE COMPOSITE = CONSTANT (usuel)
        '     -S002 ... = composite d'identification de l'emetteur du message
        '                     -S002-01-1  =  Party identification  = SIRET ou code emetteur FT  (anciennement sur 5) = 58642
        '                     -S002-02-2 = CODE QUALIFIANT = CODE CODIFICATION EXTERNE
        ' 
        '                     S2-02-2 = QUALIFICATION DU CODE STRUCTURE
        '                           1      as allocated by D&B
        '                           5      SIRET/INSEE
        '                           9      as allocated by D&B
        '        14      ANNUAIRE (as allocated by ANNUAIRE EAN)
        '                          22     SIRET/INSEE
        '        30      As allocated by The International Organization for Standardization (ISO code)
        '     S003 ... = composite d'identification du déstinataire du message
        '                     -S003-01-1  =  Party identification  = SIRET ou code emetteur ( anciennement sur 5)  = 581858
        '                     -S003-02-2 = CODE QUALIFIANT EXTERNE (idem S002 - voir plus haut) = 14
        '     S004 ... = composite de la date et de l'heure de la composition
        '                     -S004-01-1  =  DATE  EN FORMAT AAMMJJ = 061031
        '                     -S004-02-1  =  HEURE EN FORMAT  HHSS (heures minutes)  = 0841
        '     0020 .... = MESSAGE ID
        '                 C'est la reference unique de la remise dans SAGA Net ;
        '                 sous la forme 061030080900001 cad anncuasem  annee cumul semaine no auto 3

        ' C - La boucle de lecture du fichier

        Using objLecteurFichierEdifact As New IO.StreamReader(strFichier)
            ' une seule ligne
            Dim chaineLigne As String
            ' As in the transmission load, the whole interchange must be on the first line.
            chaineLigne = objLecteurFichierEdifact.ReadLine

            ' on sepqre tout le contenu avec le separateur de champs en une liste de ligne
            Dim arrStringMessage = SplitEdifact(chaineLigne, "'"c)

            ' 1 - Traitement du champ UNB seulement
            '     ----------------------------------
            If arrStringMessage(0).StartsWith("UNB") Then
                ' on crée la ligne dans la table d'entete avec les données du champs UNB
                Dim arrChamp = SplitEdifact(arrStringMessage(0), "+"c)
                Dim dtLigneEntete As DataRow
                dtLigneEntete = dtEntete.NewRow
                ' gestion des 4 donnees de champs UNB-S002
                If arrChamp.Length > 2 AndAlso arrChamp(2).Length > 0 Then
                    Dim arrUNBS002 = arrChamp(2).Split(":")
                    dtLigneEntete("EMETTEUR_ID") = arrUNBS002(0)
                    ' The element must contain a ':' qualifier, or indexing element 1 throws. An
                    ' unknown qualifier stores an empty string.
                    dtLigneEntete("EMETTEUR_QUALIFIANT") = GetQualifiantCodeIdentification(arrUNBS002(1))
                End If

                If arrChamp.Length > 3 AndAlso arrChamp(3).Length > 0 Then
                    Dim arrUNBS003 = arrChamp(3).Split(":")
                    dtLigneEntete("DESTINATAIRE_ID") = arrUNBS003(0)
                    ' Same rule as the sender: a ':' qualifier is required.
                    dtLigneEntete("DESTINATAIRE_QUALIFIANT") = GetQualifiantCodeIdentification(arrUNBS003(1))
                End If

                If arrChamp.Length > 4 AndAlso arrChamp(4).Length > 0 Then
                    Dim arrUNBS004 = arrChamp(4).Split(":")
                    Dim strDate As String = arrUNBS004(0)
                    ' The date element must contain a ':' time part, or indexing element 1 throws.
                    Dim StrHeure As String = arrUNBS004(1)
                    ' YYMMDD is rewritten as DD/MM/20YY, so the century is always taken as 20. Any
                    ' other length stores an empty string.
                    dtLigneEntete("DATE") = If(strDate.Length = 6, strDate.Substring(4, 2) & "/" & strDate.Substring(2, 2) & "/20" & strDate.Substring(0, 2), "")
                    ' HHMM becomes HH:MM. Any other length stores an empty string.
                    dtLigneEntete("HEURE") = If(StrHeure.Length = 4, StrHeure.Substring(0, 2) & ":" & StrHeure.Substring(2, 2), "")
                End If

                If arrChamp.Length > 5 AndAlso arrChamp(5).Length > 0 Then
                    ' The interchange reference is stored as read, with no reformatting.
                    dtLigneEntete("REFERENCE") = arrChamp(5)
                End If
                dtEntete.Rows.Add(dtLigneEntete)

            End If


            ' 2 - Traitement des champs UNH ... UNZ
            '     ----------------------------------

            ' on memorise les index de chaque debut de nouveau message Edifact
            Dim arrIndex As New List(Of Integer)
            Dim intIndexTemporaire As Integer = 0
            For Each strMessageEdifact In arrStringMessage
                ' The UNB segment at index 0 never matches, so header data never reaches a detail
                ' row.
                If strMessageEdifact.StartsWith("UNH") Then
                    arrIndex.Add(intIndexTemporaire)
                End If
                intIndexTemporaire += 1
            Next


            ' On va créer une ligne par nouveau message Edifact
            For intCpt = 0 To arrIndex.Count - 1

                ' On cree une nouvelle ligne
                Dim objNouvelleLigneTransmission As DataRow = dtDetail.NewRow


                ' on calcule les index pour selectionner les messages couants
                Dim intIndexDebut As Integer = arrIndex(intCpt) + 1
                ' Same range rule as the transmission load: up to and including the next UNH, or
                ' to the last element for the final message.
                Dim intIndexFin As Integer = If(intCpt >= arrIndex.Count - 1, arrStringMessage.Length - 1, arrIndex(intCpt + 1))

                ' la boucle qui parcours chaque champ du message Edifact
                For intCptMessageEdifact = intIndexDebut To intIndexFin

                    ' on lit le champ courant
                    Dim arrChampEdifact = SplitEdifact(arrStringMessage(intCptMessageEdifact), "+"c)

                    ' Selon le type de champ on lance le traitement
                    Select Case arrChampEdifact(0)

                        Case "DTM"
                            ' Une date dans la norme Edifact
                            Dim arrDate = arrChampEdifact(1).Split(":")
                            If arrDate(0) = "203" Then ' on ne traite que la date d'echeance
                                objNouvelleLigneTransmission("VIR_DATE") = Edifact.GetDateTimeEdifact(arrDate(1))
                            End If

                            ' on s'arrete ici dans le traitement du champ DTM
                            Exit Select

                        Case "RFF"
                            ' Reference
                            Dim arrReference = arrChampEdifact(1).Split(":")
                            If arrReference(0) = "CR" Then ' le code reference donneur d'ordre
                                objNouvelleLigneTransmission("VIR_REFERENCE") = arrReference(1)
                            End If

                            ' on s'arrete ici dans le traitement du champ RFF
                            Exit Select
                        Case "MOA"

                            ' Le montant
                            Dim arrMontant = arrChampEdifact(1).Split(":")
                            If arrMontant(0) = "9" Then ' c'est le montant des virements local
                                objNouvelleLigneTransmission("VIR_MONTANT") = Communication.TransformeCDec(arrMontant(1), 0D)
                                ' Same requirement: the currency must be present as the third
                                ' component.
                                objNouvelleLigneTransmission("VIR_DEVISE") = arrMontant(2)
                            End If

                            ' on s'arrete ici dans le traitement du champ MOA
                            Exit Select
                        Case "FII"
                            ' Les remises bénéficiaires , operant et remettant
                            Select Case arrChampEdifact(1)
                                Case "BF" ' le bénéficiaire 
                                    ' For printing, the beneficiary account is kept whole and
                                    ' formatted rather than split into four columns.
                                    objNouvelleLigneTransmission("VIR_COMPTE_BENEF") = Communication.GeneralFormaterRIB(arrChampEdifact(2).Split(":")(0))
                                    ' on s'arrete ici dans le traitement du champ FII qualifiant BF
                                    ' cela veut dire que l'on n'exécute pas les opérations sur le rib OP
                                    ' sous jacent
                                    Exit Select
                                Case "OR" ' l'opérant
                                    objNouvelleLigneTransmission("VIR_COMPTE_DEB") = Communication.GeneralFormaterRIB(arrChampEdifact(2).Split(":")(0))
                            End Select


                        Case "NAD"
                            ' test si nom complet
                            Select Case arrChampEdifact(1)
                                Case "BE" 'BE : Nom complet de la partie remettant
                                    ' The BE name fills the beneficiary column, and OY fills the
                                    ' debtor column.
                                    objNouvelleLigneTransmission("VIR_NOM_BENEF") = arrChampEdifact(4)
                                Case "OY" ' on prend plutot le nom de la rubrique OY en 3-4
                                    objNouvelleLigneTransmission("VIR_NOM_DEB") = arrChampEdifact(4)
                            End Select

                    End Select

                Next

                ' on ajoute cette ligne dans la table
                dtDetail.Rows.Add(objNouvelleLigneTransmission)

            Next


        End Using

    End Sub


    ' Découpe sur le séparateur sauf s'il est précédé du caractère de libération "?". Celui-ci
    ' reste dans les segments, pour le découpage de leurs éléments, et quitte les éléments.
    Private Function SplitEdifact(ByVal strTexte As String, ByVal chrSeparateur As Char) As String()
        Dim lstParties As New List(Of String)
        Dim sbPartie As New System.Text.StringBuilder
        Dim i As Integer = 0
        While i < strTexte.Length
            Dim c As Char = strTexte(i)
            If c = "?"c AndAlso i + 1 < strTexte.Length Then
                If chrSeparateur <> "+"c Then sbPartie.Append(c)
                sbPartie.Append(strTexte(i + 1))
                i += 2
                Continue While
            End If
            If c = chrSeparateur Then
                lstParties.Add(sbPartie.ToString())
                sbPartie.Length = 0
            Else
                sbPartie.Append(c)
            End If
            i += 1
        End While
        lstParties.Add(sbPartie.ToString())
        Return lstParties.ToArray()
    End Function

    Private Function PredicateEqualsUNH(ByVal s As String) As Boolean
        Return (s = "UNH")


    End Function

End Module
