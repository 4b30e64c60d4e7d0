' Each routine reads one payment-order file of a different layout and appends a readable summary
' of each remittance to two outputs: the journal through Ecrit_Journal and the report through
' Ecrit_CR, with labels passed through Traduire. The two fixed-width readers scan the file line by
' line. A "03" record opens a remittance and prints its header, detail records add to a count and
' an amount, and an "08" record prints the totals and resets them. The Edifact routine leaves
' parsing to TurboDLL, and the SCT routine deserializes an XML credit-transfer document and walks
' its payment instructions. Each routine ends with a blank line and a dashed separator on both
' outputs.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports TurboDLL
Imports Proxyv2
Imports Xceed.Ftp
Imports Xceed.Compression
Imports Xceed.Compression.Formats
Imports Xceed.FileSystem
Imports Xceed.Zip

Partial Public Module Communication

    ''' <summary>
    ''' Summarises a fixed-width domestic transfer or direct-debit file. Fields are read with Mid,
    ''' whose positions start at 1. Records are told apart only by their first two characters, and
    ''' any record other than 03, 06 or 08 is ignored.
    ''' </summary>
    Public Sub AjoutDetailRemiseVirement(ByVal Nom_fichier As String)
        Dim fichier As Integer = FreeFile()
        Dim ligne As String

        ' The file is opened before the Try, so if FileOpen fails the Finally is not reached. Once
        ' it is open, the Finally closes the handle even if a write or parse in the loop throws.
        FileOpen(fichier, Nom_fichier, OpenMode.Input)
        Try

        Dim i_NombreRemise As Integer = 0
        Dim i_montantTotalCalcule As Long = 0
        Dim i_nombreOperationParRemise As Integer = 0
        Dim l_devise As String = ""
        Do While Not EOF(fichier)
            ligne = LineInput(fichier)
            If Left(ligne, 2) = "03" Then
                i_NombreRemise += 1

                'On ne traite pour le moment que les virements en euro (code = E)

                l_devise = Mid(ligne, 81, 1)

                ' The currency code is the single character at position 81. Only "E" becomes EUR,
                ' and any other code prints translated placeholder text. l_devise keeps this value
                ' until the next 03 record, so the 08 totals use the currency of the header that
                ' opened the remittance.
                If l_devise = "E" Then
                    l_devise = "EUR"
                Else
                    l_devise = Traduire("(Monnaie non identifiée)")
                End If

                Ecrit_Journal(Traduire("Remise n°") & i_NombreRemise, False)
                Ecrit_CR("")
                Ecrit_CR(Traduire("Remise n°") & i_NombreRemise)

                ' The remittance type code sits at positions 3-4. A code outside these cases
                ' prints no type line, but the header fields below are still written.
                Select Case Mid(ligne, 3, 2)
                    Case "02"
                        Ecrit_Journal(Traduire("Remise de virements ordinaire"), False)
                        Ecrit_CR(Traduire("Remise de virements ordinaire"))
                    Case "27"
                        Ecrit_Journal(Traduire("Remise de virements à échéance 2 jours"), False)
                        Ecrit_CR(Traduire("Remise de virements à échéance 2 jours"))
                    Case "28"
                        Ecrit_Journal(Traduire("Remise de virements à échéance 3 jours"), False)
                        Ecrit_CR(Traduire("Remise de virements à échéance 3 jours"))
                    Case "76"
                        Ecrit_Journal(Traduire("Remise de Virements Spécifiques Orientés Trésorerie"), False)
                        Ecrit_CR(Traduire("Remise de Virements Spécifiques Orientés Trésorerie"))
                    Case "08"
                        Ecrit_Journal(Traduire("Remise de prélèvements ordinaire"), False)
                        Ecrit_CR(Traduire("Remise de prélèvements ordinaire"))
                    Case "85"
                        Ecrit_Journal(Traduire("Remise de prélèvements accélérés"), False)
                        Ecrit_CR(Traduire("Remise de prélèvements accélérés"))
                    Case "86"
                        Ecrit_Journal(Traduire("Remise de télérèglements"), False)
                        Ecrit_CR(Traduire("Remise de télérèglements"))
                End Select

                ' Only the year comes from TransmissionFormaterDates, applied to the five
                ' characters starting at 26. The day and month in the printed date are the raw
                ' characters at 26-27 and 28-29.
                Dim annee As Integer = TransmissionFormaterDates(Mid(ligne, 26, 5)).Year

                Ecrit_CR(Traduire("Nom émetteur : ") & Mid(ligne, 31, 24))
                ' The account number is built from three fields in this order: 5 characters at
                ' 150, then 5 at 87, then 11 at 92, separated by spaces.
                Ecrit_CR(Traduire("Numéro de compte : ") & Mid(ligne, 150, 5) & " " & Mid(ligne, 87, 5) & " " & Mid(ligne, 92, 11))
                Ecrit_CR(Traduire("Référence remise : ") & Mid(ligne, 55, 7))
                Ecrit_CR(Traduire("Date d'exécution : ") & Mid(ligne, 26, 2) & "/" & Mid(ligne, 28, 2) & "/" & annee)

                Ecrit_Journal(Traduire("Nom émetteur : ") & Mid(ligne, 31, 24), False)
                Ecrit_Journal(Traduire("Numéro de compte : ") & Mid(ligne, 150, 5) & " " & Mid(ligne, 87, 5) & " " & Mid(ligne, 92, 11), False)
                Ecrit_Journal(Traduire("Référence remise : ") & Mid(ligne, 55, 7), False)
                Ecrit_Journal(Traduire("Date d'exécution : ") & Mid(ligne, 26, 2) & "/" & Mid(ligne, 28, 2) & "/" & annee, False)
            End If

            If Left(ligne, 2) = "06" Then
                i_nombreOperationParRemise += 1
                ' The amount is 16 characters at position 103, in hundredths, and Val reads it as
                ' a number. For example "0000000000012345" adds 12345, which the 08 record shows
                ' as 123.45. Val stops at the first character it cannot read, so a blank field
                ' adds 0.
                i_montantTotalCalcule += Val(Mid(ligne, 103, 16))
            End If

            If Left(ligne, 2) = "08" Then
                ' Totals cover every 06 record since the previous 08, so records must come in 03,
                ' 06…, 08 order. Detail lines before the first 03 would be counted into the first
                ' remittance.
                Ecrit_Journal(Traduire("Nombre d'opération : ") & Format(i_nombreOperationParRemise, "#####"), False)
                Ecrit_Journal(Traduire("Montant total calculé : ") & Format(i_montantTotalCalcule / 100, "### ### ### ##0.00") & " " & l_devise, False)

                Ecrit_CR(Traduire("Nombre d'opération : ") & Format(i_nombreOperationParRemise, "#####"))
                Ecrit_CR(Traduire("Montant total calculé : ") & Format(i_montantTotalCalcule / 100, "### ### ### ##0.00") & " " & l_devise)

                ' Only the per-remittance count and amount are reset. i_NombreRemise keeps
                ' increasing, so remittances are numbered 1, 2, 3… across the whole file.
                i_nombreOperationParRemise = 0
                i_montantTotalCalcule = 0
            End If
        Loop

        Ecrit_Journal("", False)
        Ecrit_Journal("----------------------------------------------------", False)
        Ecrit_CR("")
        Ecrit_CR("----------------------------------------------------")

        Finally
            FileClose(fichier)
        End Try
    End Sub

    ''' <summary>
    ''' Summarises a fixed-width international transfer file. Its layout and handling differ from
    ''' the domestic one: header 03, detail 04, totals 08, and the remittance type is taken from the
    ''' 08 record rather than the header. Opening and closing follow the same pattern as the
    ''' domestic routine.
    ''' </summary>
    Public Sub AjoutDetailRemiseVirementInternational(ByVal Nom_fichier As String)
        Dim fichier As Integer = FreeFile()
        Dim ligne As String

        FileOpen(fichier, Nom_fichier, OpenMode.Input)
        Try

        Dim i_NombreRemise As Integer = 0
        Dim d_montantTotalCalcule As Double = 0
        Dim i_nombreOperationParRemise As Integer = 0
        Dim l_devise As String
        Dim i_nombreDecimalesMontant As Integer = 0
        l_devise = ""

        Do While Not EOF(fichier)
            ligne = LineInput(fichier)
            If Left(ligne, 2) = "03" Then
                i_NombreRemise += 1

                'On ne traite plus pour le moment que les virements en une seule devise (dépend de la remise)
                l_devise = ""

                Ecrit_Journal("", False)
                Ecrit_Journal(Traduire("Remise n°") & i_NombreRemise, False)
                Ecrit_CR("")
                Ecrit_CR(Traduire("Remise n°") & i_NombreRemise)

                Ecrit_CR(Traduire("Donneur d'ordre : ") & Mid(ligne, 19, 35))
                Ecrit_CR(Traduire("Numéro SIRET : ") & Mid(ligne, 159, 14))
                Ecrit_CR(Traduire("Numéro de compte : ") & Mid(ligne, 201, 34))
                Ecrit_CR(Traduire("Devise du compte : ") & Mid(ligne, 235, 3))
                ' Dates are stored year-first: a 4-character year at 11, month at 15 and day at
                ' 17. They are printed as day/month/year. The execution date uses the same layout
                ' at 310, 314 and 316.
                Ecrit_CR(Traduire("Date de remise : ") & Mid(ligne, 17, 2) & "/" & Mid(ligne, 15, 2) & "/" & Mid(ligne, 11, 4))
                Ecrit_CR(Traduire("Date d'exécution : ") & Mid(ligne, 316, 2) & "/" & Mid(ligne, 314, 2) & "/" & Mid(ligne, 310, 4))
                Ecrit_CR(Traduire("Référence remise : ") & Mid(ligne, 173, 16))

                Ecrit_Journal(Traduire("Donneur d'ordre : ") & Mid(ligne, 19, 35), False)
                Ecrit_Journal(Traduire("Numéro SIRET : ") & Mid(ligne, 159, 14), False)
                Ecrit_Journal(Traduire("Numéro de compte : ") & Mid(ligne, 201, 34), False)
                Ecrit_Journal(Traduire("Devise du compte : ") & Mid(ligne, 235, 3), False)
                Ecrit_Journal(Traduire("Date de remise : ") & Mid(ligne, 17, 2) & "/" & Mid(ligne, 15, 2) & "/" & Mid(ligne, 11, 4), False)
                Ecrit_Journal(Traduire("Date d'exécution : ") & Mid(ligne, 316, 2) & "/" & Mid(ligne, 314, 2) & "/" & Mid(ligne, 310, 4), False)
                Ecrit_Journal(Traduire("Référence remise : ") & Mid(ligne, 173, 16), False)

            End If

            If Left(ligne, 2) = "04" Then
                i_nombreOperationParRemise += 1
                ' Each 04 record carries its own decimal count, one digit at position 240, and the
                ' 14-character amount at 226 is divided by 10 to that power. For example
                ' "00000000012345" with "2" adds 123.45, and with "0" adds 12345. Amounts are
                ' summed whatever their currency, hence the "all currencies combined" label.
                i_nombreDecimalesMontant = Val(Mid(ligne, 240, 1))
                d_montantTotalCalcule += Val(Mid(ligne, 226, 14)) / (10 ^ i_nombreDecimalesMontant)
            End If

            If Left(ligne, 2) = "08" Then

                ' Positions 3-4 of the 08 record choose the type line: "RF" means a
                ' deferred-execution remittance, and anything else is treated as ordinary
                ' international transfers. The type line therefore appears after the header
                ' fields, just before the totals.
                If Mid(ligne, 3, 2) = "RF" Then
                    Ecrit_Journal(Traduire("Remise de virements internationaux avec exécution déplacée"), False)
                    Ecrit_CR(Traduire("Remise de virements internationaux avec exécution déplacée"))
                Else
                    Ecrit_Journal(Traduire("Remise de virements internationaux"), False)
                    Ecrit_CR(Traduire("Remise de virements internationaux"))
                End If

                Ecrit_Journal(Traduire("Nombre de virements : ") & Format(i_nombreOperationParRemise, "#####"), False)
                Ecrit_Journal(Traduire("Montant total calculé toutes devises confondues : ") & Format(d_montantTotalCalcule, "### ### ### ##0.00") & " " & l_devise, False)

                Ecrit_CR(Traduire("Nombre de virements : ") & Format(i_nombreOperationParRemise, "#####"))
                Ecrit_CR(Traduire("Montant total calculé toutes devises confondues : ") & Format(d_montantTotalCalcule, "### ### ### ##0.00") & " " & l_devise)

                ' Reset here so each remittance's totals start from zero at the next 03 record.
                i_nombreOperationParRemise = 0
                d_montantTotalCalcule = 0
            End If
        Loop

        Ecrit_Journal("", False)
        Ecrit_Journal("----------------------------------------------------", False)
        Ecrit_CR("")
        Ecrit_CR("----------------------------------------------------")

        Finally
            FileClose(fichier)
        End Try
    End Sub

    ''' <summary>
    ''' Summarises an Edifact commercial transfer file. Parsing is done by
    ''' TurboDLL.ContenuFichier.ExtractionDetailRemiseEdifact. Only RemiseCollection(0) is reported,
    ''' so the extraction must yield at least one remittance, or the indexing throws before any
    ''' remittance line is written.
    ''' </summary>
    Public Sub AjoutDetailRemiseEdifact(ByVal Nom_fichier As String)
        Dim contenu As CLSContenuFichier
        contenu = TurboDLL.ContenuFichier.ExtractionDetailRemiseEdifact(Nom_fichier, False)

        GC.Collect()

        'On trace le journal et le compte-rendu

        Ecrit_Journal("", False)
        Ecrit_Journal(Traduire("Fichier de Virement Commercial Edifact"), False)

        Ecrit_CR("")
        Ecrit_CR(Traduire("Fichier de Virement Commercial Edifact"))

        Ecrit_CR(Traduire("Donneur d'ordre : ") & contenu.Societe_Nom)
        Ecrit_CR(Traduire("Numéro de compte : ") & contenu.Compte_Emetteur.Numero_Compte)
        Ecrit_CR(Traduire("Devise du compte : ") & contenu.Compte_Emetteur.Devise_Compte)
        Ecrit_CR(Traduire("Date de remise : ") & contenu.RemiseCollection(0).DateExecution)
        Ecrit_CR(Traduire("Date d'exécution : ") & contenu.RemiseCollection(0).DateExecution)
        Ecrit_CR(Traduire("Référence remise : ") & contenu.RemiseCollection(0).Reference_Remise)

        Ecrit_Journal(Traduire("Donneur d'ordre : ") & contenu.Societe_Nom, False)
        Ecrit_Journal(Traduire("Numéro de compte : ") & contenu.Compte_Emetteur.Numero_Compte, False)
        Ecrit_Journal(Traduire("Devise du compte : ") & contenu.Compte_Emetteur.Devise_Compte, False)
        Ecrit_Journal(Traduire("Date de remise : ") & contenu.RemiseCollection(0).DateExecution, False)
        Ecrit_Journal(Traduire("Date d'exécution : ") & contenu.RemiseCollection(0).DateExecution, False)
        Ecrit_Journal(Traduire("Référence remise : ") & contenu.RemiseCollection(0).Reference_Remise, False)
        Ecrit_Journal(Traduire("Nombre de virements : ") & Format(contenu.RemiseCollection(0).Nombre_Operations, "#####"), False)
        ' The total and its currency both come from the remittance's Montant_Remise, not from the
        ' issuer account's currency printed above.
        Ecrit_Journal(Traduire("Montant total  : ") & Format(contenu.RemiseCollection(0).Montant_Remise.Value, "### ### ### ##0.00") & " " & contenu.RemiseCollection(0).Montant_Remise.Currency, False)

        Ecrit_CR(Traduire("Nombre de virements : ") & Format(contenu.RemiseCollection(0).Nombre_Operations, "#####"))
        Ecrit_CR(Traduire("Montant total  : ") & Format(contenu.RemiseCollection(0).Montant_Remise.Value, "### ### ### ##0.00") & " " & contenu.RemiseCollection(0).Montant_Remise.Currency)

        Ecrit_Journal("", False)
        Ecrit_Journal("----------------------------------------------------", False)
        Ecrit_CR("")
        Ecrit_CR("----------------------------------------------------")

    End Sub

    ''' <summary>
    ''' Summarises a SEPA credit-transfer XML file. It deserializes the file, prints the group
    ''' header totals, then one block per payment instruction, with counts and amounts computed from
    ''' the transactions themselves.
    ''' </summary>
    Public Sub AjoutDetailRemiseSCT(ByVal Nom_fichier As String)
        Dim i_NombreRemise As Integer = 0
        Dim d_montantTotalCalcule As Double = 0
        Dim i_nombreOperationParRemise As Integer = 0
        Dim i_nombreDecimalesMontant As Integer = 1
        Dim i_nombreTransactions As Integer = 0
        Dim l_devise_remise As String = "SCT"
        Dim i_nombreDecimalesRemise As Integer = 0
        Dim l_devise As String = ""
        Dim d_montantTotal As Double = 0
        Dim l_referenceDossier As String = System.IO.Path.GetFileName(Nom_fichier)
        Dim i_nombreTransactionsRemises As Integer = 0
        Dim i_nombreTransactionsTotal As Integer = 0
        Dim _err As String

        Dim GDco As SCT_Simple.Document
        GDco = DeserialiserXMLCreditTransfertSimple(Nom_fichier, _err)
        ' If deserialization returns Nothing, the message filled into _err is thrown before
        ' anything is written, so the caller sees the error and no summary appears.
        If IsNothing(GDco) Then
            Throw New Exception(_err)
        End If

        Try
            ' The control sum is printed only when the document flags it as specified. It is
            ' joined to "EUR" with no space.
            If GDco.pain00100102.GrpHdr.CtrlSumSpecified = True Then
                Ecrit_Journal(Traduire("Montant Total : ") & GDco.pain00100102.GrpHdr.CtrlSum & "EUR", False)
                Ecrit_CR(Traduire("Montant Total : ") & GDco.pain00100102.GrpHdr.CtrlSum & "EUR")
            End If

            If GDco.pain00100102.GrpHdr.NbOfTxs IsNot Nothing Then
                Ecrit_Journal(Traduire("Nombre Total de transactions : ") & GDco.pain00100102.GrpHdr.NbOfTxs, False)
                Ecrit_CR(Traduire("Nombre Total de transactions : ") & GDco.pain00100102.GrpHdr.NbOfTxs)
            End If

            Ecrit_Journal("----------------------------------------------------", False)
            Ecrit_CR("----------------------------------------------------")

            ' Each PmtInf entry is treated as one remittance, numbered from 1, and its counters
            ' are cleared before its transactions are read.
            For Each InstructionPaiement As SCT_Simple.PaymentInstructionInformation1 In GDco.pain00100102.PmtInf

                i_NombreRemise += 1
                i_nombreOperationParRemise = 0
                d_montantTotalCalcule = 0

                Ecrit_Journal("", False)
                Ecrit_Journal(Traduire("Remise n°") & i_NombreRemise, False)
                Ecrit_CR("")
                Ecrit_CR(Traduire("Remise n°") & i_NombreRemise)

                Ecrit_CR(Traduire("Donneur d'ordre : ") & InstructionPaiement.Dbtr.Nm)
                Ecrit_CR(Traduire("Numéro de compte : ") & InstructionPaiement.DbtrAcct.Id.Item)
                Ecrit_CR(Traduire("Devise du compte : ") & "EUR")
                Ecrit_CR(Traduire("Date de creation de la remise : ") & GDco.pain00100102.GrpHdr.CreDtTm.ToString())
                Ecrit_CR(Traduire("Date d'exécution : ") & CStr(InstructionPaiement.ReqdExctnDt))
                Ecrit_CR(Traduire("Référence remise : ") & InstructionPaiement.PmtInfId)

                Ecrit_Journal(Traduire("Donneur d'ordre : ") & InstructionPaiement.Dbtr.Nm, False)
                Ecrit_Journal(Traduire("Numéro de compte : ") & InstructionPaiement.DbtrAcct.Id.Item, False)
                Ecrit_Journal(Traduire("Devise du compte : ") & "EUR", False)
                Ecrit_Journal(Traduire("Date de creation de la remise : ") & GDco.pain00100102.GrpHdr.CreDtTm.ToString(), False)
                Ecrit_Journal(Traduire("Date d'exécution : ") & CStr(InstructionPaiement.ReqdExctnDt), False)
                Ecrit_Journal(Traduire("Référence remise : ") & InstructionPaiement.PmtInfId, False)

                'à vérifier car propriétés non présentes sur la structure du fichier
                d_montantTotal = 0
                i_nombreTransactions = 0
                i_nombreTransactionsRemises = 0

                ' The transfer count is the length of the transaction array. If that array is
                ' Nothing, this line throws and control goes to the Catch.
                i_nombreOperationParRemise = InstructionPaiement.CdtTrfTxInf.Length

                For Each Transaction As SCT_Simple.CreditTransferTransactionInformation1 In InstructionPaiement.CdtTrfTxInf
                    ' Each amount is cast to CurrencyAndAmount. An amount of any other type makes
                    ' CType throw, which also ends the loop in the Catch. Amounts are summed as
                    ' read and always labelled EUR.
                    Dim Montant As SCT_Simple.CurrencyAndAmount = CType(Transaction.Amt.Item, SCT_Simple.CurrencyAndAmount)
                    d_montantTotalCalcule = d_montantTotalCalcule + Montant.Value
                Next

                Ecrit_Journal(Traduire("Remise de virements SEPA"), False)
                Ecrit_CR(Traduire("Remise de virements SEPA"))
                Ecrit_Journal(Traduire("Nombre de virements : ") & Format(i_nombreOperationParRemise, "#####"), False)
                Ecrit_Journal(Traduire("Montant total : ") & Format(d_montantTotalCalcule, "### ### ### ##0.00") & " EUR", False)
                Ecrit_CR(Traduire("Nombre de virements : ") & Format(i_nombreOperationParRemise, "#####"))
                Ecrit_CR(Traduire("Montant total : ") & Format(d_montantTotalCalcule, "### ### ### ##0.00") & " EUR")

            Next
        Catch ex As Exception
            ' Any exception in the loop lands here. Lines already written for earlier remittances
            ' stay, and an error message follows them. The exception is not rethrown, so the
            ' routine still writes the closing separator.
            Ecrit_Journal(Traduire("Remise de virements SEPA"), False)
            Ecrit_CR(Traduire("Remise de virements SEPA"))
            Ecrit_Journal(Traduire("Erreur lors du traitement du fichier : structure de fichier incorrecte"), False)
            Ecrit_Journal("", False)
            Ecrit_CR(Traduire("Erreur lors du traitement du fichier : structure de fichier incorrecte"))
            Ecrit_CR("")

        End Try

        Ecrit_Journal("", False)
        Ecrit_Journal("----------------------------------------------------", False)
        Ecrit_CR("")
        Ecrit_CR("----------------------------------------------------")

        ' The document is released and a collection is forced once the summary is complete.
        GDco = Nothing
        GC.Collect()

    End Sub

End Module
