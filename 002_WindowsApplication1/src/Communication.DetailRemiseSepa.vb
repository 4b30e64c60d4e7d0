' Writes a per-remise summary of a payment file to two outputs, Ecrit_Journal and Ecrit_CR, for
' four kinds of input: SEPA direct-debit XML, SCTv4 credit-transfer XML, SEPAmail
' settlement-request content read through TurboDLL.ContenuFichier, and fixed-position Factorem
' text files. The XML paths first load the whole file through an XmlSerializer helper and throw
' when that returns Nothing. They then walk the payment-information collection, numbering remises
' from 1 and writing each field to both outputs. An error during the walk is caught and written as
' error lines instead of being rethrown, so lines already written stay and the closing separator
' still follows. The Factorem path reads the file line by line, keeps counters per remise, and
' prints and resets them on each end record.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports Xceed.FileSystem
Imports Xceed.Ftp
Imports Xceed.Zip
Imports Xceed.Compression
Imports Xceed.GZip
Imports Xceed.Compression.Formats
Imports TurboDLL.General
Imports TurboDLL
Imports System.IO.StringWriter


Partial Public Module Communication

#Region "AjoutDetailRemiseSDD"
    ''' <summary>
    ''' Reads a direct-debit XML file and, for each payment-information block, writes the creditor
    ''' name, IBAN, creation and collection dates, reference, transaction count and amount. The
    ''' count and amount are the NbOfTxs and CtrlSum values declared in the file; individual
    ''' transactions are neither read nor summed here.
    ''' </summary>
    Public Sub AjoutDetailRemiseSDD(ByVal Nom_fichier As String)
        Dim m_Num_Remise As Integer = 0
        Dim m_Montant_Remise As Double = 0
        Dim m_Nb_Operations As Integer = 0
        Dim m_Compte_Emetteur As Integer = 1
        Dim m_Num_operation As Integer = 0
        Dim m_Monnaie As String = "SDD"
        Dim m_Nombre_Chq_Monnaie As Integer = 0
        Dim m_Montant_Chq_Monnaie As String = ""
        Dim m_Compte_Montant As Double = 0
        Dim Str_fichier As String = System.IO.Path.GetFileName(Nom_fichier)
        Dim i_numero As Integer = 0
        Dim l_ligne As Integer = 0
        Dim temp As String = Nothing

        '=================================================================
        'on lit dabord une fois le fichier pour vérifier sa validité
        '=================================================================
        Dim DocumentOrigine As TurboDLL.SDD_Simple.Document
        Dim Message_erreur As String = ""
        ' Message_erreur is passed ByRef, so a failed load leaves the exception text in it. That
        ' text becomes the message of the exception thrown just below, which is the only error
        ' this method lets reach its caller.
        DocumentOrigine = DeserialiserXMLDebitDirect_Simple(Nom_fichier, Message_erreur)

        If IsNothing(DocumentOrigine) = True Then
            Throw New Exception(Message_erreur)
        End If

        Dim pmtinfc As TurboDLL.SDD_Simple.PaymentInstructionInformation4
        Try
            ' m_Num_Remise counts blocks across the whole file, so the blocks print as "Remise
            ' n°1", "Remise n°2" and so on. An empty collection writes no remise, only the closing
            ' separator. A collection that is Nothing makes the For Each throw, and the Catch then
            ' writes the error lines.
            For Each pmtinfc In DocumentOrigine.CstmrDrctDbtInitn.PmtInfCollection
                m_Num_Remise = m_Num_Remise + 1
                m_Nb_Operations = 0
                m_Montant_Remise = 0

                Message_erreur = TurboDLL.General.Traduire("Remise n°") & m_Num_Remise
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Remise n°") & m_Num_Remise
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Remise de prélèvements SEPA")
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Remise de prélèvements SEPA")
                Ecrit_CR(Message_erreur)

                Message_erreur = ""
                Ecrit_CR(Message_erreur)
                Message_erreur = ""
                Ecrit_Journal(Message_erreur, False)

                ' Each field goes to CR first and then to the journal. A Nothing Cdtr or CdtrAcct
                ' raises a NullReferenceException that ends the loop in the Catch. A Nothing Nm
                ' only concatenates as an empty string.
                Message_erreur = TurboDLL.General.Traduire("Donneur d'ordre : ") & pmtinfc.Cdtr.Nm
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Numéro de compte : ") & pmtinfc.CdtrAcct.Id.IBAN
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Devise du compte : ") & "EUR"
                Ecrit_CR(Message_erreur)
                ' The creation date comes from the group header, not the block, so every remise in
                ' the file shows the same value.
                Message_erreur = TurboDLL.General.Traduire("Date de creation de la remise : ") & DocumentOrigine.CstmrDrctDbtInitn.GrpHdr.CreDtTm
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Date d'exécution : ") & pmtinfc.ReqdColltnDt
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Référence remise : ") & pmtinfc.PmtInfId
                Ecrit_CR(Message_erreur)

                Message_erreur = TurboDLL.General.Traduire("Donneur d'ordre : ") & pmtinfc.Cdtr.Nm
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Numéro de compte : ") & pmtinfc.CdtrAcct.Id.IBAN
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Devise du compte : ") & "EUR"
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Date de creation de la remise : ") & DocumentOrigine.CstmrDrctDbtInitn.GrpHdr.CreDtTm
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Date d'exécution : ") & pmtinfc.ReqdColltnDt
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Référence remise : ") & pmtinfc.PmtInfId
                Ecrit_Journal(Message_erreur, False)

                m_Compte_Montant = 0
                m_Num_operation = 0
                i_numero = 0 'permet de reperer les lignes d'une remise comprenant plusieurs operations, l'etat etant grouper par remise
                ' These overwrite the zeros set at the top of the iteration with the values
                ' declared in the file; nothing in this method checks them against the
                ' transactions.
                m_Nb_Operations = pmtinfc.NbOfTxs
                m_Montant_Remise = pmtinfc.CtrlSum


                ' The "#####" mask pads nothing and yields an empty string for a count of zero.
                ' The amount mask separates digit groups with literal spaces and, through its
                ' "0.00" tail, always prints at least one integer digit and two decimals.
                Message_erreur = TurboDLL.General.Traduire("Nombre de prélèvements : ") & Format(m_Nb_Operations, "#####")
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Montant total : ") & Format(m_Montant_Remise, "### ### ### ##0.00") & " " & "EUR"
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Nombre de prélèvements : ") & Format(m_Nb_Operations, "#####")
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Montant total : ") & Format(m_Montant_Remise, "### ### ### ##0.00") & " " & "EUR"
                Ecrit_CR(Message_erreur)
            Next
        Catch ex As Exception
            Message_erreur = TurboDLL.General.Traduire("Remise de prélèvements SEPA")
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = TurboDLL.General.Traduire("Remise de prélèvements SEPA")
            Ecrit_CR(Message_erreur)
            Message_erreur = TurboDLL.General.Traduire("Erreur lors du traitement du fichier.")
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = ""
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = TurboDLL.General.Traduire("Erreur lors du traitement du fichier.")
            Ecrit_CR(Message_erreur)
            Message_erreur = ""
            Ecrit_CR(Message_erreur)
        End Try

        ' This follows the Try block, so the closing separator is written on both the success path
        ' and the error path.
        Message_erreur = ""
        Ecrit_Journal(Message_erreur, False)
        Message_erreur = ("----------------------------------------------------")
        Ecrit_Journal(Message_erreur, False)
        Message_erreur = ""
        Ecrit_CR(Message_erreur)
        Message_erreur = ("----------------------------------------------------")
        Ecrit_CR(Message_erreur)


        ' Clearing the reference before GC.Collect leaves the deserialized document tree
        ' unreachable, so the forced collection can reclaim it.
        DocumentOrigine = Nothing
        GC.Collect()

    End Sub
#End Region
    
#Region "AjoutDetailRemiseSMR"
    ''' <summary>
    ''' Same report layout as the direct-debit method, but the data comes from
    ''' TurboDLL.ContenuFichier.ExtractionDetailRemiseSMR, whose remises already hold the issuer
    ''' name, account number, execution date, reference, count and amount. Here a separator line is
    ''' written before each remise, whereas the XML methods write one after the loop.
    ''' </summary>
    Public Sub AjoutDetailRemiseSMR(ByVal Nom_fichier As String)
        Dim m_Num_Remise As Integer = 0
        Dim m_Montant_Remise As Double = 0
        Dim m_Nb_Operations As Integer = 0
        Dim m_Compte_Emetteur As Integer = 1
        Dim m_Num_operation As Integer = 0
        Dim m_Monnaie As String = "SDD"
        Dim m_Nombre_Chq_Monnaie As Integer = 0
        Dim m_Montant_Chq_Monnaie As String = ""
        Dim m_Compte_Montant As Double = 0
        Dim Str_fichier As String = System.IO.Path.GetFileName(Nom_fichier)
        Dim i_numero As Integer = 0
        Dim l_ligne As Integer = 0
        Dim temp As String = Nothing

        '=================================================================
        'on lit dabord une fois le fichier pour vérifier sa validité
        '=================================================================
        Dim c_contenu As TurboDLL.CLSContenuFichier
        ' The two False arguments are passed as they stand. A Nothing result is the only case in
        ' which this method throws.
        c_contenu = TurboDLL.ContenuFichier.ExtractionDetailRemiseSMR(Nom_fichier, False, False)
        If IsNothing(c_contenu) = True Then
            Throw New Exception(temp)
        End If

        Dim Message_erreur As String
        Try
            ' A blank line goes to both outputs before the first remise, so the per-remise
            ' separator below is set apart from earlier content.
            Message_erreur = ""
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = ("")
            Ecrit_CR(Message_erreur)

            Dim [rem] As TurboDLL.Remise
            ' Remises are numbered in collection order starting at 1. Any exception while reading
            ' their members ends the loop in the Catch, and remises already written stay in both
            ' outputs.
            For Each [rem] In c_contenu.RemiseCollection
                m_Num_Remise = m_Num_Remise + 1
                m_Nb_Operations = 0
                m_Montant_Remise = 0

                Message_erreur = ("----------------------------------------------------")
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = ("----------------------------------------------------")
                Ecrit_CR(Message_erreur)

                Message_erreur = TurboDLL.General.Traduire("Remise n°") & m_Num_Remise
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Remise n°") & m_Num_Remise
                Ecrit_CR(Message_erreur)

                Message_erreur = TurboDLL.General.Traduire("Remise de Demande de Règlement SEPAmail")
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Remise de Demande de Règlement SEPAmail")
                Ecrit_CR(Message_erreur)

                Message_erreur = ""
                Ecrit_CR(Message_erreur)
                Message_erreur = ""
                Ecrit_Journal(Message_erreur, False)

                Message_erreur = TurboDLL.General.Traduire("Donneur d'ordre : ") & [rem].Compte_Emetteur.Societe_Nom
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Numéro de compte : ") & [rem].Compte_Emetteur.Numero_Compte
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Devise du compte : ") & "EUR"
                Ecrit_CR(Message_erreur)
                ' Date_Creation belongs to the whole content object, so it repeats unchanged for
                ' every remise.
                Message_erreur = TurboDLL.General.Traduire("Date de creation de la remise : ") & c_contenu.Date_Creation
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Date d'exécution : ") & [rem].DateExecution
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Référence remise : ") & [rem].Reference_Remise
                Ecrit_CR(Message_erreur)


                Message_erreur = TurboDLL.General.Traduire("Donneur d'ordre : ") & [rem].Compte_Emetteur.Societe_Nom
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Numéro de compte : ") & [rem].Compte_Emetteur.Numero_Compte
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Devise du compte : ") & "EUR"
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Date de creation de la remise : ") & c_contenu.Date_Creation
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Date d'exécution : ") & [rem].DateExecution
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Référence remise : ") & [rem].Reference_Remise
                Ecrit_Journal(Message_erreur, False)

                m_Compte_Montant = 0
                m_Num_operation = 0
                i_numero = 0 'permet de reperer les lignes d'une remise comprenant plusieurs operations, l'etat etant grouper par remise
                m_Nb_Operations = [rem].Nombre_Operations
                ' The amount is read through .Value on Montant_Remise; if that read throws, the
                ' Catch below reports the failure like any other.
                m_Montant_Remise = [rem].Montant_Remise.Value

                ' The counts are formatted as in the direct-debit method, so a remise with zero
                ' requests prints an empty count after the label.
                Message_erreur = TurboDLL.General.Traduire("Nombre de demandes de règlement SEPAmail : ") & Format(m_Nb_Operations, "#####")
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Montant total : ") & Format(m_Montant_Remise, "### ### ### ##0.00") & " " & "EUR"
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Nombre de demandes de règlement SEPAmail : ") & Format(m_Nb_Operations, "#####")
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Montant total : ") & Format(m_Montant_Remise, "### ### ### ##0.00") & " " & "EUR"
                Ecrit_CR(Message_erreur)
            Next
        Catch ex As Exception
            Message_erreur = TurboDLL.General.Traduire("Remise de Demande de Règlement SEPAmail")
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = TurboDLL.General.Traduire("Remise de Demande de Règlement SEPAmail")
            Ecrit_CR(Message_erreur)

            Message_erreur = TurboDLL.General.Traduire("Erreur lors du traitement du fichier.")
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = ""
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = TurboDLL.General.Traduire("Erreur lors du traitement du fichier.")
            Ecrit_CR(Message_erreur)
            Message_erreur = ""
            Ecrit_CR(Message_erreur)
        End Try

        ' Written after the Try, so it appears on both the success path and the error path. The
        ' separator comes before the blank line here, the reverse of the XML methods.
        Message_erreur = ("----------------------------------------------------")
        Ecrit_Journal(Message_erreur, False)
        Message_erreur = ""
        Ecrit_Journal(Message_erreur, False)
        Message_erreur = ("----------------------------------------------------")
        Ecrit_CR(Message_erreur)
        Message_erreur = ""
        Ecrit_CR(Message_erreur)
        GC.Collect()
    End Sub
#End Region

#Region "AjoutDetailRemiseSCTv4"
    ''' <summary>
    ''' Reads a credit-transfer v4 XML file. Group-level totals are written once, then each block's
    ''' debtor, IBAN, dates, reference, count and amount. Unlike the direct-debit method, it counts
    ''' and sums the individual transactions when a block's declared control sum is zero.
    ''' </summary>
    Public Sub AjoutDetailRemiseSCTv4(ByVal Nom_fichier As String)
        Dim m_Num_Remise As Integer = 0
        Dim m_Montant_Remise As Double = 0
        Dim m_Nb_Operations As Integer = 0
        Dim m_Compte_Emetteur As Integer = 1
        Dim m_Num_operation As Integer = 0
        Dim m_Monnaie As String = "SCTv4"
        Dim m_Nombre_Chq_Monnaie As Integer = 0
        Dim m_Montant_Chq_Monnaie As String = ""
        Dim m_Compte_Montant As Double = 0
        Dim Str_fichier As String = System.IO.Path.GetFileName(Nom_fichier)
        Dim i_numero As Integer = 0
        Dim l_ligne As Integer = 0
        Dim temp As String = Nothing

        '=================================================================
        'on lit dabord une fois le fichier pour vérifier sa validité
        '=================================================================
        Dim DocumentOrigine As TurboDLL.SCTv4_Simple.Document
        ' temp receives the exception text ByRef and becomes the message of the exception thrown
        ' below when loading fails.
        DocumentOrigine = DeserialiserXMLCreditTransferV4Simple(Nom_fichier, temp)
        If IsNothing(DocumentOrigine) = True Then
            Throw New Exception(temp)
        End If

        Dim Message_erreur As String
        Dim PaymentInstructionInformation3 As TurboDLL.SCTv4_Simple.PaymentInstructionInformation3

        Try
            ' The group control sum is written only when its Specified flag is True, so a file
            ' that omits it produces no total line. The value is concatenated without Format, so
            ' it uses the default string conversion.
            If DocumentOrigine.CstmrCdtTrfInitn.GrpHdr.Obj_CtrlSumSpecified = True Then
                Message_erreur = TurboDLL.General.Traduire("Montant Total : ") & DocumentOrigine.CstmrCdtTrfInitn.GrpHdr.CtrlSum & "EUR"
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Montant Total : ") & DocumentOrigine.CstmrCdtTrfInitn.GrpHdr.CtrlSum & "EUR"
                Ecrit_CR(Message_erreur)
            End If

            ' The group count line appears only when NbOfTxs is present. The journal and CR labels
            ' differ, but both print the same value.
            If DocumentOrigine.CstmrCdtTrfInitn.GrpHdr.NbOfTxs Is Nothing = False Then
                Message_erreur = TurboDLL.General.Traduire("Nombre de remises total :") & DocumentOrigine.CstmrCdtTrfInitn.GrpHdr.NbOfTxs
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Nombre Total de transactions :") & DocumentOrigine.CstmrCdtTrfInitn.GrpHdr.NbOfTxs
                Ecrit_CR(Message_erreur)
            End If

            Message_erreur = ("----------------------------------------------------")
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = ("----------------------------------------------------")
            Ecrit_CR(Message_erreur)

            ' m_Num_Remise counts blocks across the file. A Nothing collection or any member read
            ' that throws ends the loop in the Catch, and every later block is skipped.
            For Each PaymentInstructionInformation3 In DocumentOrigine.CstmrCdtTrfInitn.PmtInfCollection
                m_Num_Remise = m_Num_Remise + 1
                m_Nb_Operations = 0
                m_Montant_Remise = 0

                Message_erreur = TurboDLL.General.Traduire("Remise n°") & m_Num_Remise
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Remise n°") & m_Num_Remise
                Ecrit_CR(Message_erreur)

                Message_erreur = TurboDLL.General.Traduire("Remise de virements SEPA (SCTv4)")
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Remise de virements SEPA (SCTv4)")
                Ecrit_CR(Message_erreur)

                Message_erreur = ""
                Ecrit_CR(Message_erreur)
                Message_erreur = ""
                Ecrit_Journal(Message_erreur, False)


                ' For a credit transfer the ordering party is the debtor, so Dbtr and DbtrAcct
                ' take the place of the Cdtr and CdtrAcct used for direct debit.
                Message_erreur = TurboDLL.General.Traduire("Donneur d'ordre : ") & PaymentInstructionInformation3.Dbtr.Nm
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Numéro de compte : ") & PaymentInstructionInformation3.DbtrAcct.Id.IBAN
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Devise du compte : ") & "EUR"
                Ecrit_CR(Message_erreur)
                ' The creation date comes from the group header, so it repeats for every block.
                Message_erreur = TurboDLL.General.Traduire("Date de creation de la remise : ") & DocumentOrigine.CstmrCdtTrfInitn.GrpHdr.CreDtTm
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Date d'exécution : ") & PaymentInstructionInformation3.ReqdExctnDt
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Référence remise : ") & PaymentInstructionInformation3.PmtInfId
                Ecrit_CR(Message_erreur)


                Message_erreur = TurboDLL.General.Traduire("Donneur d'ordre : ") & PaymentInstructionInformation3.Dbtr.Nm
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Numéro de compte : ") & PaymentInstructionInformation3.DbtrAcct.Id.IBAN
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Devise du compte : ") & "EUR"
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Date de creation de la remise : ") & DocumentOrigine.CstmrCdtTrfInitn.GrpHdr.CreDtTm
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Date d'exécution : ") & PaymentInstructionInformation3.ReqdExctnDt
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Référence remise : ") & PaymentInstructionInformation3.PmtInfId
                Ecrit_Journal(Message_erreur, False)

                m_Compte_Montant = 0
                m_Num_operation = 0
                i_numero = 0 'permet de reperer les lignes d'une remise comprenant plusieurs operations, l'etat etant grouper par remise
                m_Nb_Operations = PaymentInstructionInformation3.NbOfTxs
                m_Montant_Remise = PaymentInstructionInformation3.CtrlSum

                ' Example: a block with CtrlSum 0 and two transactions of 10.00 and 25.50 reports
                ' 2 transfers and 35.50. A block whose declared sum is non-zero keeps NbOfTxs and
                ' CtrlSum as declared, even if they differ from its transactions.
                If m_Montant_Remise = 0 Then
                    m_Nb_Operations = PaymentInstructionInformation3.CdtTrfTxInfCollection.Count
                    Dim CreditTransferTxInfo As TurboDLL.SCTv4_Simple.CreditTransferTransactionInformation10
                    Dim Obj_CreditTransferAmount As TurboDLL.SCTv4_Simple.ActiveOrHistoricCurrencyAndAmount
                    For Each CreditTransferTxInfo In PaymentInstructionInformation3.CdtTrfTxInfCollection
                        ' A transaction whose Amt or InstdAmt is Nothing throws here, and through
                        ' the Catch stops both this block and every later block.
                        Obj_CreditTransferAmount = CreditTransferTxInfo.Amt.InstdAmt
                        m_Montant_Remise += Obj_CreditTransferAmount.Value
                    Next
                End If

                Message_erreur = TurboDLL.General.Traduire("Nombre de virements : ") & Format(m_Nb_Operations, "#####")
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Montant total : ") & Format(m_Montant_Remise, "### ### ### ##0.00") & " " & "EUR"
                Ecrit_Journal(Message_erreur, False)
                Message_erreur = TurboDLL.General.Traduire("Nombre de virements : ") & Format(m_Nb_Operations, "#####")
                Ecrit_CR(Message_erreur)
                Message_erreur = TurboDLL.General.Traduire("Montant total : ") & Format(m_Montant_Remise, "### ### ### ##0.00") & " " & "EUR"
                Ecrit_CR(Message_erreur)
            Next
        Catch ex As Exception
            ' Same error reporting as the direct-debit method: the failure is marked on both
            ' outputs and not rethrown.
            Message_erreur = TurboDLL.General.Traduire("Remise de virements SEPA (SCTv4)")
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = TurboDLL.General.Traduire("Remise de virements SEPA (SCTv4)")
            Ecrit_CR(Message_erreur)

            Message_erreur = TurboDLL.General.Traduire("Erreur lors du traitement du fichier.")
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = ""
            Ecrit_Journal(Message_erreur, False)
            Message_erreur = TurboDLL.General.Traduire("Erreur lors du traitement du fichier.")
            Ecrit_CR(Message_erreur)
            Message_erreur = ""
            Ecrit_CR(Message_erreur)

        End Try

        ' Closing separator, written after the Try on both the success path and the error path.
        Message_erreur = ""
        Ecrit_Journal(Message_erreur, False)
        Message_erreur = ("----------------------------------------------------")
        Ecrit_Journal(Message_erreur, False)
        Message_erreur = ""
        Ecrit_CR(Message_erreur)
        Message_erreur = ("----------------------------------------------------")
        Ecrit_CR(Message_erreur)

        ' Clearing the reference before GC.Collect leaves the deserialized document unreachable
        ' for the forced collection.
        DocumentOrigine = Nothing
        GC.Collect()
    End Sub
#End Region

#Region "AjoutDetailRemiseFactorem"
    ''' <summary>
    ''' Reads a fixed-position text file line by line. Type picks the layout: "oca" reads the record
    ''' code from characters 10-11, "tif" from characters 1-2. Any other Type value reads the whole
    ''' file and writes only the closing separator. There is no Catch, so a parse error reaches the
    ''' caller after the Finally has closed the file.
    ''' </summary>
    Public Sub AjoutDetailRemiseFactorem(ByVal Nom_fichier As String, ByVal Type As String)
        ' FreeFile returns an unused file number. FileOpen sits outside the Try, so if opening
        ' fails no close is attempted and the exception reaches the caller directly.
        Dim Fic_Entree As Integer = FreeFile()
        Dim Ligne As String
        FileOpen(Fic_Entree, Nom_fichier, OpenMode.Input)
        Try

        Dim l_num_remise As Integer = 0
        Dim Str_Date As Long = 0
        Dim i_nom_operation As Integer = 0
        Dim str_monnaie As String = ""
        Dim nb_avoir As Integer = 0
        Dim nb_fac As Integer = 0
        Dim mt_fac As Long = 0
        Dim mt_avoir As Long = 0
        Dim Temp_str As String

        ' Each record type is recognised by a fixed two-character code; lines with any other code
        ' are read and ignored.
        While EOF(Fic_Entree) = False
            'on lit les lignes
            Ligne = LineInput(Fic_Entree)
            Select Case Type
                Case "oca"
                    ' Mid is 1-based, so this takes the 10th and 11th characters. A line shorter
                    ' than 10 characters yields an empty string and matches none of the codes.
                    If Microsoft.VisualBasic.Mid(Ligne, 10, 2) = "04" Then
                        'fichier des comptes crees oca
                        i_nom_operation = i_nom_operation + 1

                    ElseIf Microsoft.VisualBasic.Mid(Ligne, 10, 2) = "09" Then
                        ' Str keeps a leading sign space for non-negative numbers. So three "04"
                        ' records before this "09" print "Nombre d'ouverture de comptes :  3" with
                        ' two spaces. The counter is then reset so the next group starts at zero.
                        Temp_str = "Nombre d'ouverture de comptes : " & Microsoft.VisualBasic.Str(i_nom_operation)
                        Ecrit_CR(Temp_str)
                        Temp_str = Space(20) & "--------------"
                        Ecrit_CR(Temp_str)
                        Temp_str = "Nombre d'ouverture de comptes : " & Microsoft.VisualBasic.Str(i_nom_operation)
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = Space(20) & "--------------"
                        Ecrit_Journal(Temp_str, False)
                        i_nom_operation = 0

                    ElseIf Microsoft.VisualBasic.Mid(Ligne, 10, 2) = "01" Then
                        ' The header's code adhérent is at characters 25-30 and its date at 57-64
                        ' as year, month and day. The date is reprinted as day / month / year, and
                        ' remise numbers keep increasing across the file.
                        l_num_remise = l_num_remise + 1
                        Dim Str_codeadherent As String = Microsoft.VisualBasic.Mid(Ligne, 25, 6)
                        Dim Str_year As String = Microsoft.VisualBasic.Mid(Ligne, 57, 4)
                        Dim Str_mois As String = Microsoft.VisualBasic.Mid(Ligne, 61, 2)
                        Dim Str_jour As String = Microsoft.VisualBasic.Mid(Ligne, 63, 2)
                        Temp_str = "Remise n° :" & l_num_remise
                        Ecrit_CR(Temp_str)
                        Temp_str = "Code contrat adhérent :" & Microsoft.VisualBasic.Space(5) & Str_codeadherent
                        Ecrit_CR(Temp_str)
                        Temp_str = "Date d'envoi :" & Microsoft.VisualBasic.Space(2) & Str_jour & " / " & Str_mois & " / " & Str_year
                        Ecrit_CR(Temp_str)
                        Temp_str = "Remise n° :" & l_num_remise
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = "Code contrat adhérent :" & Microsoft.VisualBasic.Space(5) & Str_codeadherent
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = "Date d'envoi :" & Microsoft.VisualBasic.Space(2) & Str_jour & " / " & Str_mois & " / " & Str_year
                        Ecrit_Journal(Temp_str, False)
                    End If
                Case "tif"
                    ' In the tif layout the record code is at the very start of the line, so Left
                    ' replaces the Mid used for oca.
                    If Microsoft.VisualBasic.Left(Ligne, 2) = "04" Then
                        'ligne de detail
                        If Microsoft.VisualBasic.Mid(Ligne, 12, 2) = "FA" Then
                            ' The currency is taken from characters 20-22 only for a remise's
                            ' first invoice or credit note, because only then are both counters
                            ' zero. The counters reset on each "09", so each remise takes its own
                            ' currency; a remise with no detail lines keeps the previous remise's.
                            If nb_fac = 0 And nb_avoir = 0 Then
                                str_monnaie = Microsoft.VisualBasic.Mid(Ligne, 20, 3)
                            End If
                            nb_fac = nb_fac + 1
                            ' Characters 146-160 hold the amount in hundredths. CDbl converts
                            ' them, and the Double sum is narrowed back into the Long total. A
                            ' blank or non-numeric field throws InvalidCastException, which leaves
                            ' the method after the file is closed.
                            mt_fac = mt_fac + CDbl(Microsoft.VisualBasic.Mid(Ligne, 146, 15))
                        ElseIf Microsoft.VisualBasic.Mid(Ligne, 12, 2) = "AV" Then
                            If nb_fac = 0 And nb_avoir = 0 Then
                                str_monnaie = Microsoft.VisualBasic.Mid(Ligne, 20, 3)
                            End If
                            nb_avoir = nb_avoir + 1
                            mt_avoir = mt_avoir + CDbl(Microsoft.VisualBasic.Mid(Ligne, 146, 15))
                        End If
                    ElseIf Microsoft.VisualBasic.Left(Ligne, 2) = "09" Then
                        'ligne de fin ecriture du cr
                        Temp_str = "Devise de la remise : " & Space(2) & str_monnaie
                        Ecrit_CR(Temp_str)
                        Temp_str = "Nombre d'avoirs de cette remise : " + Str$(nb_avoir)
                        Ecrit_CR(Temp_str)
                        ' Example: mt_fac 12345 and mt_avoir 2000 print 20.00 for credit notes,
                        ' 123.45 for invoices and 103.45 net. With "#.00" a total of 50 hundredths
                        ' prints ".50" without a leading zero, and the decimal separator follows
                        ' the current culture.
                        Temp_str = "Montant total des avoirs de cette remise : " & Format(mt_avoir / 100, "#.00")
                        Ecrit_CR(Temp_str)
                        Temp_str = "Nombre de factures de cette remise : " + Str$(nb_fac)
                        Ecrit_CR(Temp_str)
                        Temp_str = "Montant total des factures de cette remise : " & Format(mt_fac / 100, "#.00")
                        Ecrit_CR(Temp_str)
                        ' The net total is invoices minus credit notes, with the remise's currency
                        ' appended after one space.
                        Temp_str = "Montant total des factures et avoirs de cette remise : " & Format((mt_fac - mt_avoir) / 100, "#.00") & Space(1) & str_monnaie
                        Ecrit_CR(Temp_str)
                        Temp_str = Space(20) & "--------------"
                        Ecrit_CR(Temp_str)

                        Temp_str = "Devise de la remise : " & Space(2) & str_monnaie
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = "Nombre d'avoirs de cette remise : " + Str$(nb_avoir)
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = "Montant total des avoirs de cette remise : " & Format(mt_avoir / 100, "#.00")
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = "Nombre de factures de cette remise : " + Str$(nb_fac)
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = "Montant total des factures de cette remise : " & Format(mt_fac / 100, "#.00")
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = "Montant total des factures et avoirs de cette remise : " & Format((mt_fac - mt_avoir) / 100, "#.00") & Space(1) & str_monnaie
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = Space(20) & "--------------"
                        Ecrit_Journal(Temp_str, False)
                        ' Counters reset after both outputs are written, so the next remise starts
                        ' at zero. str_monnaie is deliberately kept until the next first detail
                        ' line.
                        mt_avoir = 0
                        mt_fac = 0
                        nb_avoir = 0
                        nb_fac = 0
                    ElseIf Microsoft.VisualBasic.Left(Ligne, 2) = "01" Then
                        ' The tif header puts the code adhérent at characters 14-19 and the date
                        ' at 23-30 as year, month and day, printed day / month / year like oca.
                        l_num_remise = l_num_remise + 1
                        Dim Str_codeadherent As String = Microsoft.VisualBasic.Mid(Ligne, 14, 6)
                        Dim Str_year As String = Microsoft.VisualBasic.Mid(Ligne, 23, 4)
                        Dim Str_mois As String = Microsoft.VisualBasic.Mid(Ligne, 27, 2)
                        Dim Str_jour As String = Microsoft.VisualBasic.Mid(Ligne, 29, 2)
                        Temp_str = "Remise n° :" & l_num_remise
                        Ecrit_CR(Temp_str)
                        Temp_str = "Code contrat adhérent :" & Microsoft.VisualBasic.Space(5) & Str_codeadherent
                        Ecrit_CR(Temp_str)
                        Temp_str = "Date d'envoi :" & Microsoft.VisualBasic.Space(2) & Str_jour & " / " & Str_mois & " / " & Str_year
                        Ecrit_CR(Temp_str)
                        Temp_str = "Remise n° :" & l_num_remise
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = "Code contrat adhérent :" & Microsoft.VisualBasic.Space(5) & Str_codeadherent
                        Ecrit_Journal(Temp_str, False)
                        Temp_str = "Date d'envoi :" & Microsoft.VisualBasic.Space(2) & Str_jour & " / " & Str_mois & " / " & Str_year
                        Ecrit_Journal(Temp_str, False)
                        i_nom_operation = 0
                    End If
                ' Any other Type value matches nothing, so lines are consumed without output.
                Case Else
            End Select
        End While

        ' Written inside the Try after the loop, so these separator lines appear only when every
        ' line was read without an exception.
        Temp_str = ""
        Ecrit_Journal(Temp_str, False)
        Temp_str = ("----------------------------------------------------")
        Ecrit_Journal(Temp_str, False)
        Temp_str = ""
        Ecrit_CR(Temp_str)
        Temp_str = ("----------------------------------------------------")
        Ecrit_CR(Temp_str)
        Finally
        ' The file is closed after every line has been read, or when an error stops the reading.
        FileClose(Fic_Entree)
        End Try

    End Sub
#End Region

#Region "DeserialiserXMLCreditTransfertSimple"
    ''' <summary>
    ''' Deserializes a plain SCT document. On any failure it returns Nothing and sets Ex_Message to
    ''' the exception's message; on success Ex_Message keeps the value the caller passed in. Because
    ''' Ex_Message is Optional, a caller that omits it gets no error text, only the Nothing result.
    ''' </summary>
    Public Function DeserialiserXMLCreditTransfertSimple(ByVal strFilePath As String,
                                                         Optional ByRef Ex_Message As String = "") As TurboDLL.SCT_Simple.Document
        Dim ficXML As FileStream = Nothing
        Dim xmlTextReader As XmlTextReader
        Dim monXMLSerializer As XmlSerializer
        Dim result As TurboDLL.SCT_Simple.Document = Nothing
        Try
            ' A new serializer is built for the target type on each call.
            monXMLSerializer = New XmlSerializer(GetType(TurboDLL.SCT_Simple.Document))

            ficXML = New FileStream(strFilePath, FileMode.Open, FileAccess.Read)
            xmlTextReader = New XmlTextReader(ficXML)
            ' With no resolver, external resources the document refers to, such as an external DTD
            ' or external entities, are not fetched while reading.
            xmlTextReader.XmlResolver = Nothing

            ' If the root element does not match the target type, Deserialize throws
            ' InvalidOperationException, and the Catch turns that into a Nothing result with the
            ' message set.
            result = CType(monXMLSerializer.Deserialize(xmlTextReader), TurboDLL.SCT_Simple.Document)
        Catch ex As Exception
            Ex_Message = ex.Message
        Finally
            ' ficXML is still Nothing when the FileStream constructor failed. Otherwise closing it
            ' here releases the file on both the success path and the failure path.
            If Not ficXML Is Nothing Then
                ficXML.Close()
            End If
        End Try
        Return result
    End Function
#End Region

#Region "DeserialiserXMLCreditTransferV4Simple"
    ''' <summary>
    ''' Same steps as the SCT helper but targets the SCTv4 document type; the SCTv4 report method
    ''' calls it and throws when it returns Nothing.
    ''' </summary>
    Public Function DeserialiserXMLCreditTransferV4Simple(ByVal strFilePath As String,
                                                          Optional ByRef Ex_Message As String = "") As TurboDLL.SCTv4_Simple.Document
        Dim ficXML As FileStream = Nothing
        Dim xmlTextReader As XmlTextReader
        Dim monXMLSerializer As XmlSerializer
        Dim result As TurboDLL.SCTv4_Simple.Document = Nothing
        Try
            monXMLSerializer = New XmlSerializer(GetType(TurboDLL.SCTv4_Simple.Document))

            ficXML = New FileStream(strFilePath, FileMode.Open, FileAccess.Read)
            xmlTextReader = New XmlTextReader(ficXML)
            ' Setting the resolver to Nothing stops the reader from fetching external DTDs or
            ' entities referenced by the file.
            xmlTextReader.XmlResolver = Nothing

            ' A root element that does not match SCTv4_Simple.Document makes Deserialize throw,
            ' and the Catch reports that through Ex_Message.
            result = CType(monXMLSerializer.Deserialize(xmlTextReader), TurboDLL.SCTv4_Simple.Document)
        Catch ex As Exception
            Ex_Message = ex.Message
        Finally
            ' Closing the stream in Finally releases the file whether or not deserialization
            ' succeeded; it is skipped only when the stream was never opened.
            If Not ficXML Is Nothing Then
                ficXML.Close()
            End If
        End Try
        Return result
    End Function
#End Region
End Module
