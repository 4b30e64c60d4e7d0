Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Global.TurboDLL

    ''' <summary>
    ''' Amount paired with its currency code. Currency starts as EUR, so a reader only sets it when
    ''' the file names another currency.
    ''' </summary>
    Public Class Montant_Devise
        Public Property Value As Decimal
        Public Property Currency As String = "EUR"
    End Class

    ''' <summary>
    ''' Bank account as read from a file. Numero_Compte holds whatever the format gives: an IBAN, a
    ''' French BBAN or a plain account identifier. ControleCoherenceBbanIban judges it on demand.
    ''' </summary>
    Public Class CompteBancaire
        Public Property Numero_Compte As String = ""
        Public Property Devise_Compte As String = "EUR"
        Public Property Libelle_Compte As String = ""
        Public Property Numero_Emetteur As String = ""
        Public Property Societe_Nom As String = ""

        ''' <summary>
        ''' Nothing quand le compte est cohérent ; sinon le défaut : clé IBAN (modulo 97) ou clé
        ''' RIB d'un BBAN français de 23 caractères. Les autres formes ne sont pas jugées.
        ''' </summary>
        Public ReadOnly Property ControleCoherenceBbanIban As String
            Get
                ' Spaces are removed and letters uppercased first, so "fr76 ..." and "FR76..." are
                ' judged alike. A Nothing number becomes "" and falls through to the length test,
                ' which returns Nothing.
                Dim strCompte As String = If(Numero_Compte, "").Replace(" ", "").ToUpperInvariant()
                ' Two leading letters and more than four characters mark an IBAN. Anything else is
                ' treated as a possible 23-character BBAN.
                If strCompte.Length > 4 AndAlso Char.IsLetter(strCompte(0)) AndAlso Char.IsLetter(strCompte(1)) Then
                    ' The country code and the two check digits are moved to the end, letters
                    ' become 10 to 35, and the result must leave remainder 1 modulo 97. Modulo97
                    ' returns -1 for any character that is neither a letter nor a digit, which
                    ' also fails this test.
                    If Modulo97(strCompte.Substring(4) & strCompte.Substring(0, 4)) <> 1 Then Return "Clé IBAN incorrecte"
                    ' Only a French IBAN of 27 characters goes on to the RIB check. Dropping "FR"
                    ' and the two check digits leaves the 23-character BBAN. Any other IBAN that
                    ' passes the modulo test is accepted as is.
                    If strCompte.StartsWith("FR") AndAlso strCompte.Length = 27 Then strCompte = strCompte.Substring(4) Else Return Nothing
                End If
                ' A bare number of any other length is not judged. For example, the 21-character
                ' account that LireCfonb builds without its key returns Nothing here.
                If strCompte.Length <> 23 Then Return Nothing
                Dim strChiffres As String = ChiffresRib(strCompte)
                ' The RIB key weights the bank code (characters 1-5) by 89, the branch code (6-10)
                ' by 15 and the account (11-21) by 3. The key is 97 minus that sum modulo 97.
                ' Example: bank 00000, branch 00000, account 00000000001 gives a sum of 3, so the
                ' key is 94. Long arithmetic keeps 3 times an 11-digit account from overflowing.
                Dim intCle As Integer = 97 - CInt((89L * CLng(strChiffres.Substring(0, 5)) + 15L * CLng(strChiffres.Substring(5, 5)) + 3L * CLng(strChiffres.Substring(10, 11))) Mod 97)
                ' The key is formatted on two digits, so a computed 5 must appear as "05" in the
                ' last two characters.
                If intCle.ToString("00") <> strCompte.Substring(21, 2) Then Return "Clé RIB incorrecte"
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Remainder modulo 97 of the digit string obtained by replacing each letter with its rank
        ''' plus 10. The value -1 signals a character that cannot be converted.
        ''' </summary>
        Private Shared Function Modulo97(ByVal strTexte As String) As Integer
            Dim intReste As Integer = 0
            For Each c As Char In strTexte
                ' A letter becomes a two-digit number (A gives 10, R gives 27) and a digit stays
                ' itself. So "FR" contributes the digits 1, 5, 2, 7 in that order.
                Dim strValeur As String = If(Char.IsLetter(c), (AscW(c) - AscW("A"c) + 10).ToString(), c.ToString())
                For Each d As Char In strValeur
                    If Not Char.IsDigit(d) Then Return -1
                    ' Folding in one digit at a time keeps the remainder below 97, so each step
                    ' stays below 97 x 10 + 9. This works for strings far longer than any integer
                    ' type could hold.
                    intReste = (intReste * 10 + (AscW(d) - AscW("0"c))) Mod 97
                Next
            Next
            Return intReste
        End Function

        ''' <summary>Lettres d'un RIB remplacées par leur chiffre (A et J donnent 1, B, K et S donnent 2...).</summary>
        Private Shared Function ChiffresRib(ByVal strRib As String) As String
            Dim sb As New StringBuilder
            For Each c As Char In strRib
                If Char.IsLetter(c) Then
                    Dim intRang As Integer = AscW(c) - AscW("A"c)
                    ' Rank counts from A = 0, and ranks from S onward are shifted by one before
                    ' the modulo 9. Example: J has rank 9 and gives 9 mod 9 + 1 = 1. S has rank
                    ' 18, shifted to 19, giving 19 mod 9 + 1 = 2. Z has rank 25, shifted to 26,
                    ' giving 9.
                    sb.Append(((If(intRang >= 18, intRang + 1, intRang) Mod 9) + 1).ToString())
                Else
                    ' Digits and any other character pass unchanged; only letters are mapped.
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function
    End Class

    ''' <summary>
    ''' One payment of a remittance: the counterparty account and the amount with its currency.
    ''' Compte_Destinataire stays Nothing until a reader finds an account, and it may never be set.
    ''' </summary>
    Public Class OperationRemise
        Public Property Compte_Destinataire As CompteBancaire
        Public Property Montant As New Montant_Devise
    End Class

    ''' <summary>
    ''' A batch of payments under one ordering account. Ajouter keeps Nombre_Operations and
    ''' Montant_Remise in step with Operations. DateExecution holds dd/MM/yyyy when the source date
    ''' could be read, otherwise the raw text.
    ''' </summary>
    Public Class Remise
        Public Property Compte_Emetteur As New CompteBancaire
        Public Property Reference_Remise As String = ""
        Public Property DateExecution As String = ""
        Public Property Montant_Remise As New Montant_Devise
        Public Property Nombre_Operations As Integer
        Public Property Operations As New List(Of OperationRemise)

        ''' <summary>
        ''' Every reader adds operations through this method, so the count always follows the list.
        ''' </summary>
        Friend Sub Ajouter(ByVal objOperation As OperationRemise)
            Operations.Add(objOperation)
            Nombre_Operations = Operations.Count
            ' The amount is added when the operation is added. MT101 and EDIFACT fill the amount
            ' later, so they recompute the total themselves. Amounts are summed whatever their
            ' currencies.
            Montant_Remise.Value += objOperation.Montant.Value
        End Sub
    End Class

    ''' <summary>
    ''' Contenu d'un fichier de remise : type, compte et nom de l'émetteur, remises et opérations,
    ''' lus dans les formats CFONB 160 et 320, SEPA XML (pain.001, pain.008), MT101 et EDIFACT.
    ''' Un fichier illisible ou d'un autre format reste de type "INCONNU".
    ''' </summary>
    Public Class CLSContenuFichier

        ''' <summary>
        ''' Stays "INCONNU" when no reader recognises the content or the file is missing.
        ''' ExtractionDetailRemiseSMR relies on that value.
        ''' </summary>
        Public Property Type_Fichier As String = "INCONNU"
        Public Property Type_Fichier_Complet As String = ""
        ''' <summary>
        ''' DefinirType sets this together with Type_Fichier and Type_Fichier_Complet. The one
        ''' exception is SEPA instant transfers, where only this code changes.
        ''' </summary>
        Public Property CodeOperation As General.TypeFichier = General.TypeFichier.INCONNU
        Public Property Compte_Emetteur As New CompteBancaire
        Public Property Societe_Nom As String = ""
        Public Property Date_Creation As String = ""
        Public Property Montant_Global As New Montant_Devise
        Public Property RemiseCollection As New List(Of Remise)

        ''' <summary>
        ''' Resolved path, kept because LireSepa and IntegrationEnPrevisionnel read the file again
        ''' from disk.
        ''' </summary>
        Private ReadOnly strCheminFichier As String

        Public Sub New(ByVal strFichier As String, ByVal blnDetailOperations As Boolean, ByVal blnEntete As Boolean, ByVal blnControle As Boolean)
            strCheminFichier = GestionDesFichiersIni.CheminReel(strFichier)
            Try
                ' Exit Sub leaves the constructor at once, so the completion steps below are
                ' skipped. A missing file therefore keeps the initial state, and
                ' Type_Fichier_Complet stays "".
                If Not File.Exists(strCheminFichier) Then Exit Sub
                ' Code page 28591 (ISO-8859-1) maps each byte to exactly one character. Any input
                ' therefore decodes without error, and fixed CFONB positions stay one character
                ' per byte.
                Dim strTexte As String = File.ReadAllText(strCheminFichier, Encoding.GetEncoding(28591))
                ' This trimmed copy is used for detection and for EDIFACT. It skips a byte order
                ' mark, whether read as U+FEFF or as the three UTF-8 bytes one per character, and
                ' any leading white space.
                Dim strDebut As String = strTexte.TrimStart(ChrW(&HFEFF), ChrW(&HEF), ChrW(&HBB), ChrW(&HBF), " "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab)
                ' The order matters: XML first, then EDIFACT service segments, then MT101 tags
                ' found anywhere in the text. CFONB is tried only when the content starts with a
                ' "03" header record. Content matching none of these leaves the type unknown.
                If strDebut.StartsWith("<") Then
                    LireSepa()
                ElseIf strDebut.StartsWith("UNA") OrElse strDebut.StartsWith("UNB") Then
                    LireEdifact(strDebut)
                ElseIf strTexte.Contains(":20:") AndAlso strTexte.Contains(":32B:") Then
                    LireMT101(strTexte)
                ElseIf strDebut.StartsWith("03") Then
                    LireCfonb(strTexte)
                End If
            Catch ex As Exception
                GestionLogs.Ecrit_Log_Exception("Lecture du contenu de " & strFichier & " : " & ex.Message)
            End Try
            If RemiseCollection.Count > 0 Then
                ' A SEPA control sum already placed in Montant_Global is kept. Otherwise the
                ' global amount is the sum of the remittance totals.
                If Montant_Global.Value = 0 Then Montant_Global.Value = RemiseCollection.Sum(Function(r) r.Montant_Remise.Value)
                ' The global currency is that of the first remittance.
                Montant_Global.Currency = RemiseCollection(0).Montant_Remise.Currency
                ' When no global emitter account was read, the first remittance's account object
                ' itself is shared. Later changes to one therefore show on the other.
                If Compte_Emetteur.Numero_Compte = "" Then Compte_Emetteur = RemiseCollection(0).Compte_Emetteur
            End If
            If Compte_Emetteur.Societe_Nom = "" Then Compte_Emetteur.Societe_Nom = Societe_Nom
            If Type_Fichier_Complet = "" Then Type_Fichier_Complet = Type_Fichier
        End Sub

        ''' <summary>
        ''' Lenient amount parser: a comma becomes a decimal point, so "1234,56" gives 1234.56.
        ''' Nothing, empty or unparseable text gives 0 instead of an error.
        ''' </summary>
        Private Shared Function Montant(ByVal strMontant As String) As Decimal
            Dim decValeur As Decimal
            Decimal.TryParse(If(strMontant, "").Trim().Replace(",", "."), NumberStyles.Any, CultureInfo.InvariantCulture, decValeur)
            Return decValeur
        End Function

        ''' <summary>
        ''' ISO-style dates such as yyyy-MM-dd, or a SEPA date-time, are rewritten as dd/MM/yyyy.
        ''' Text that does not parse is returned unchanged, and Nothing becomes "".
        ''' </summary>
        Private Shared Function DateIso(ByVal strDate As String) As String
            Dim dteDate As Date
            If Date.TryParse(strDate, CultureInfo.InvariantCulture, DateTimeStyles.None, dteDate) Then Return dteDate.ToString("dd/MM/yyyy")
            Return If(strDate, "")
        End Function

#Region "CFONB"
        Private Sub LireCfonb(ByVal strTexte As String)
            ' CRLF, LF and CR line endings are all accepted, and blank lines are dropped.
            Dim lstLignes As New List(Of String)(strTexte.Split({ControlChars.CrLf, ControlChars.Lf, ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries))
            ' A file without line breaks arrives as one long line. It is cut into records when its
            ' length is a multiple of 320, 240 or 160, tried in that order. The character just
            ' after the first record must also be "0", the first digit of the next record code.
            For Each intTaille As Integer In {320, 240, 160}
                If lstLignes.Count = 1 AndAlso lstLignes(0).Length > intTaille AndAlso lstLignes(0).Length Mod intTaille = 0 AndAlso lstLignes(0).Substring(intTaille, 1) = "0" Then
                    Dim strBloc As String = lstLignes(0)
                    lstLignes.Clear()
                    ' Stepping up to Length - intTaille cuts the line into equal records. For
                    ' example, 640 characters at size 320 give records starting at 0 and at 320.
                    For i As Integer = 0 To strBloc.Length - intTaille Step intTaille
                        lstLignes.Add(strBloc.Substring(i, intTaille))
                    Next
                    Exit For
                End If
            Next
            ' Current remittance. Detail records attach to the last "03" header read, and detail
            ' records that come before any header are ignored.
            Dim objRemise As Remise = Nothing
            For Each l As String In lstLignes
                ' Padding to 320 lets the fixed 1-based Mid positions below be read on
                ' 160-character records too. Positions past the real record return spaces instead
                ' of failing.
                l = l.PadRight(320)
                Select Case Left(l, 2)
                    Case "03"
                        objRemise = New Remise
                        RemiseCollection.Add(objRemise)
                        ' "PI" in positions 3-4 marks an international 320-character header. Any
                        ' other code there is the operation code of a 160-character file.
                        If Mid(l, 3, 2) = "PI" Then
                            DefinirType("ETR", General.TypeFichier.ETRANGER, "Virements internationaux (CFONB 320)")
                            Societe_Nom = Mid(l, 19, 35).Trim()
                            objRemise.Compte_Emetteur.Numero_Compte = Mid(l, 201, 34).Trim()
                            objRemise.Compte_Emetteur.Devise_Compte = Mid(l, 235, 3)
                            objRemise.Montant_Remise.Currency = Mid(l, 235, 3)
                            objRemise.Reference_Remise = Mid(l, 173, 16).Trim()
                            ' The execution date is stored as yyyyMMdd at positions 310-317 and
                            ' rearranged to dd/MM/yyyy. The creation date at 11-18 is handled the
                            ' same way.
                            objRemise.DateExecution = Mid(l, 316, 2) & "/" & Mid(l, 314, 2) & "/" & Mid(l, 310, 4)
                            Date_Creation = Mid(l, 17, 2) & "/" & Mid(l, 15, 2) & "/" & Mid(l, 11, 4)
                        Else
                            ' Each header calls DefinirType, so in a file mixing operation codes
                            ' the last header read decides the file type.
                            Select Case Mid(l, 3, 2)
                                Case "76"
                                    DefinirType("VCOM", General.TypeFichier.VIREMENT_COMMERCIAL, "Virements commerciaux (CFONB 160)")
                                Case "78"
                                    DefinirType("VSOT", General.TypeFichier.VIREMENT_TRESORERIE, "Virements de trésorerie (CFONB 160)")
                                Case "08", "85", "86"
                                    DefinirType("PRE", General.TypeFichier.PRELEVEMENT, "Prélèvements (CFONB 160)")
                                Case "60"
                                    DefinirType("LCR", General.TypeFichier.LCR, "Lettres de change relevé (CFONB 160)")
                                Case Else
                                    DefinirType("VIR", General.TypeFichier.VIREMENT, "Virements (CFONB 160)")
                            End Select
                            Societe_Nom = Mid(l, 31, 24).Trim()
                            ' The emitter account is assembled from the bank code (150-154), the
                            ' branch code (87-91) and the account number (92-102). That gives 21
                            ' characters, without the RIB key.
                            objRemise.Compte_Emetteur.Numero_Compte = Mid(l, 150, 5) & Mid(l, 87, 5) & Mid(l, 92, 11)
                            objRemise.Compte_Emetteur.Numero_Emetteur = Mid(l, 13, 6).Trim()
                            objRemise.Compte_Emetteur.Devise_Compte = If(Mid(l, 81, 1) = "F", "FRF", "EUR")
                            objRemise.Reference_Remise = Mid(l, 55, 7).Trim()
                            Try
                                ' The 5-character zone is a JJMMA date decoded by
                                ' TransmissionFormaterDates. If it cannot be decoded, the raw zone
                                ' is kept.
                                objRemise.DateExecution = General.TransmissionFormaterDates(Mid(l, 26, 5)).ToString("dd/MM/yyyy")
                            Catch
                                objRemise.DateExecution = Mid(l, 26, 5)
                            End Try
                        End If
                        objRemise.Compte_Emetteur.Societe_Nom = Societe_Nom
                    Case "04"
                        ' International detail records ("04") count only in a file whose type is
                        ' ETR, and "06" records only in the others.
                        If objRemise IsNot Nothing AndAlso Type_Fichier = "ETR" Then
                            Dim objOperation As New OperationRemise
                            ' Zone 226-239 holds an integer, and the digit at 240 gives the number
                            ' of decimals. Example: "00000000012345" with 2 gives 12345 / 100 =
                            ' 123.45. A blank digit counts as 0 and divides by 1.
                            objOperation.Montant.Value = Montant(Mid(l, 226, 14)) / CDec(10 ^ General.TransformeCInt(Mid(l, 240, 1), 0))
                            objOperation.Montant.Currency = Mid(l, 223, 3)
                            objOperation.Compte_Destinataire = New CompteBancaire With {.Numero_Compte = Mid(l, 103, 34).Trim(), .Libelle_Compte = Mid(l, 29, 35).Trim()}
                            objRemise.Ajouter(objOperation)
                        End If
                    Case "06"
                        If objRemise IsNot Nothing AndAlso Type_Fichier <> "ETR" Then
                            Dim objOperation As New OperationRemise
                            ' 160-character amounts are in hundredths: "0000000000012345" gives
                            ' 123.45.
                            objOperation.Montant.Value = Montant(Mid(l, 103, 16)) / 100D
                            objOperation.Montant.Currency = objRemise.Compte_Emetteur.Devise_Compte
                            objOperation.Compte_Destinataire = New CompteBancaire With {.Numero_Compte = Mid(l, 150, 5) & Mid(l, 87, 5) & Mid(l, 92, 11),
                                                                                          .Libelle_Compte = Mid(l, 31, 24).Trim()}
                            objRemise.Ajouter(objOperation)
                        End If
                End Select
            Next
            ' Each remittance takes the currency of its emitter account. For 160-character files
            ' this is the only place that currency is set.
            For Each objRemiseLue As Remise In RemiseCollection
                objRemiseLue.Montant_Remise.Currency = objRemiseLue.Compte_Emetteur.Devise_Compte
            Next
        End Sub
#End Region

        ''' <summary>
        ''' Keeps the short type, the enum code and the label consistent. A later call overwrites
        ''' all three.
        ''' </summary>
        Private Sub DefinirType(ByVal strType As String, ByVal intCode As General.TypeFichier, ByVal strLibelle As String)
            Type_Fichier = strType
            CodeOperation = intCode
            Type_Fichier_Complet = strLibelle
        End Sub

#Region "SEPA XML"
        ''' <summary>
        ''' Follows a path of child element names by local name only, so any pain namespace version
        ''' matches. The first child with each name is taken, and a missing step gives Nothing.
        ''' </summary>
        Private Shared Function Fils(ByVal objElement As XElement, ByVal ParamArray tabNoms() As String) As XElement
            For Each strNom As String In tabNoms
                If objElement Is Nothing Then Return Nothing
                objElement = objElement.Elements().FirstOrDefault(Function(e) e.Name.LocalName = strNom)
            Next
            Return objElement
        End Function

        ''' <summary>
        ''' Text of the element at the path, trimmed, or "" when any step is absent.
        ''' </summary>
        Private Shared Function Texte(ByVal objElement As XElement, ByVal ParamArray tabNoms() As String) As String
            Dim objFils As XElement = Fils(objElement, tabNoms)
            Return If(objFils Is Nothing, "", objFils.Value.Trim())
        End Function

        ''' <summary>
        ''' The account number comes from the IBAN, else a proprietary id, else an "Othr" id. The
        ''' currency defaults to EUR. A Nothing account element gives an empty number with currency
        ''' EUR.
        ''' </summary>
        Private Shared Function CompteSepa(ByVal objCompte As XElement, ByVal strNom As String) As CompteBancaire
            Dim strNumero As String = Texte(objCompte, "Id", "IBAN")
            If strNumero = "" Then strNumero = Texte(objCompte, "Id", "PrtryAcct", "Id")
            If strNumero = "" Then strNumero = Texte(objCompte, "Id", "Othr", "Id")
            Dim strDevise As String = Texte(objCompte, "Ccy")
            Return New CompteBancaire With {.Numero_Compte = strNumero, .Devise_Compte = If(strDevise = "", "EUR", strDevise), .Libelle_Compte = strNom, .Societe_Nom = strNom}
        End Function

        Private Sub LireSepa()
            ' Loaded from disk rather than from the Latin-1 text, so the XML reader honours the
            ' file's declared encoding.
            Dim objDocument As XDocument = XDocument.Load(strCheminFichier)
            ' The message is the root's first child element. An empty root leaves the type
            ' unknown.
            Dim objMessage As XElement = objDocument.Root.Elements().FirstOrDefault()
            If objMessage Is Nothing Then Exit Sub
            Dim strEspace As String = objDocument.Root.Name.NamespaceName
            ' The file is a direct debit when the message is CstmrDrctDbtInitn or the namespace
            ' names pain.008.
            Dim blnPrelevement As Boolean = objMessage.Name.LocalName = "CstmrDrctDbtInitn" OrElse strEspace.Contains("pain.008")
            ' Otherwise only a credit transfer message is read: CstmrCdtTrfInitn, or an element
            ' named after a pain.001 version. Any other XML leaves Type_Fichier at INCONNU.
            If Not blnPrelevement AndAlso Not (objMessage.Name.LocalName = "CstmrCdtTrfInitn" OrElse objMessage.Name.LocalName.StartsWith("pain.001")) Then Exit Sub
            ' The version is the namespace text after its last colon. For example,
            ' "urn:iso:std:iso:20022:tech:xsd:pain.001.001.03" gives "pain.001.001.03". Without a
            ' colon in the namespace, the message element name is used.
            Dim strVersion As String = If(strEspace.Contains(":"), strEspace.Substring(strEspace.LastIndexOf(":"c) + 1), objMessage.Name.LocalName)
            If blnPrelevement Then
                DefinirType("SDD", General.TypeFichier.SEPADEBIT, "Prélèvements SEPA (" & strVersion & ")")
            ElseIf objMessage.Name.LocalName.StartsWith("pain.001.001.02") OrElse strVersion = "pain.001.001.02" Then
                DefinirType("SCT", General.TypeFichier.SEPACREDIT_HT_V3, "Virements SEPA (" & strVersion & ")")
            Else
                DefinirType("SCT", General.TypeFichier.SEPACREDIT_HT_V4, "Virements SEPA (" & strVersion & ")")
            End If
            Dim objEntete As XElement = Fils(objMessage, "GrpHdr")
            Date_Creation = Texte(objEntete, "CreDtTm")
            Societe_Nom = Texte(objEntete, "InitgPty", "Nm")
            ' The control sum is kept for the end of the method; it is 0 when absent.
            Dim decControle As Decimal = Montant(Texte(objEntete, "CtrlSum"))
            For Each objPaiement As XElement In objMessage.Elements().Where(Function(e) e.Name.LocalName = "PmtInf")
                Dim strInstrument As String = Texte(objPaiement, "PmtTpInf", "LclInstrm", "Cd")
                ' A single B2B payment block in a direct debit turns the whole file into SDD B2B.
                ' An INST block in a transfer changes only CodeOperation and leaves the label as
                ' read.
                If blnPrelevement AndAlso strInstrument = "B2B" Then
                    DefinirType("SDD B2B", General.TypeFichier.SEPADEBIT_B2B, "Prélèvements SEPA B2B (" & strVersion & ")")
                ElseIf Not blnPrelevement AndAlso strInstrument = "INST" Then
                    CodeOperation = General.TypeFichier.SEPACREDIT_ONU_INST
                End If
                ' In a direct debit the issuer is the creditor and the counterparty is the debtor;
                ' in a transfer it is the reverse.
                Dim strPartie As String = If(blnPrelevement, "Cdtr", "Dbtr")
                Dim strNom As String = Texte(objPaiement, strPartie, "Nm")
                ' The initiating party's name wins. A payment block's party name is used only
                ' while no name has been found.
                If Societe_Nom = "" Then Societe_Nom = strNom
                Dim objRemise As New Remise With {.Reference_Remise = Texte(objPaiement, "PmtInfId"),
                                                  .DateExecution = DateIso(Texte(objPaiement, If(blnPrelevement, "ReqdColltnDt", "ReqdExctnDt"))),
                                                  .Compte_Emetteur = CompteSepa(Fils(objPaiement, strPartie & "Acct"), strNom)}
                Dim strContrepartie As String = If(blnPrelevement, "Dbtr", "Cdtr")
                For Each objTransaction As XElement In objPaiement.Elements().Where(Function(e) e.Name.LocalName = If(blnPrelevement, "DrctDbtTxInf", "CdtTrfTxInf"))
                    ' Transfers carry Amt/InstdAmt, while direct debits carry InstdAmt directly.
                    ' Without either, the operation stays at 0 EUR.
                    Dim objMontant As XElement = If(Fils(objTransaction, "Amt", "InstdAmt"), Fils(objTransaction, "InstdAmt"))
                    Dim objOperation As New OperationRemise
                    If objMontant IsNot Nothing Then
                        objOperation.Montant.Value = Montant(objMontant.Value)
                        If objMontant.Attribute("Ccy") IsNot Nothing Then objOperation.Montant.Currency = objMontant.Attribute("Ccy").Value
                    End If
                    objOperation.Compte_Destinataire = CompteSepa(Fils(objTransaction, strContrepartie & "Acct"), Texte(objTransaction, strContrepartie, "Nm"))
                    objRemise.Ajouter(objOperation)
                    ' The remittance ends with the currency of its last transaction.
                    objRemise.Montant_Remise.Currency = objOperation.Montant.Currency
                Next
                RemiseCollection.Add(objRemise)
            Next
            ' A positive control sum becomes the global amount, and the constructor then does not
            ' recompute it.
            If decControle > 0 Then Montant_Global.Value = decControle
        End Sub
#End Region

#Region "MT101 et EDIFACT"
        Private Sub LireMT101(ByVal strTexte As String)
            DefinirType("MT101", General.TypeFichier.CREDIT_ONU_MT101, "Virements MT101")
            ' All transactions of an MT101 file go into this single remittance.
            Dim objRemise As New Remise
            RemiseCollection.Add(objRemise)
            Dim objOperation As OperationRemise = Nothing
            Dim strBalise As String = ""
            Dim intLigneBalise As Integer = 0
            ' Empty lines are kept, and each one counts as a continuation line of the current tag.
            For Each strLigne As String In strTexte.Split({ControlChars.CrLf, ControlChars.Lf}, StringSplitOptions.None)
                Dim strValeur As String = strLigne
                ' A line of the form ":tag:value" opens a tag, and lines without it continue the
                ' current tag, numbered from 1. Example: ":32B:EUR1234,56" gives tag "32B" and
                ' value "EUR1234,56".
                If strLigne.StartsWith(":") AndAlso strLigne.IndexOf(":"c, 1) > 0 Then
                    strBalise = strLigne.Substring(1, strLigne.IndexOf(":"c, 1) - 1)
                    strValeur = strLigne.Substring(strLigne.IndexOf(":"c, 1) + 1)
                    intLigneBalise = 0
                Else
                    intLigneBalise += 1
                End If
                Select Case strBalise
                    Case "20"
                        objRemise.Reference_Remise = strValeur.Trim()
                    Case "30"
                        ' Six digits are read as year (1-2), month (3-4) and day (5-6), and
                        ' rewritten as dd/MM/20 followed by the year digits.
                        If strValeur.Trim().Length = 6 Then objRemise.DateExecution = strValeur.Substring(4, 2) & "/" & strValeur.Substring(2, 2) & "/20" & strValeur.Substring(0, 2)
                    Case "50H", "50G", "50F", "50K"
                        ' For the ordering customer, a first line "/account" gives the account and
                        ' the second line gives the name.
                        If intLigneBalise = 0 AndAlso strValeur.StartsWith("/") Then objRemise.Compte_Emetteur.Numero_Compte = strValeur.Substring(1).Trim()
                        If intLigneBalise = 1 Then Societe_Nom = strValeur.Trim()
                    Case "21"
                        ' Each ":21:" opens a transaction. Any 32B and 59 fields before the first
                        ' one are ignored.
                        objOperation = New OperationRemise
                        objRemise.Ajouter(objOperation)
                    Case "32B"
                        If objOperation IsNot Nothing AndAlso strValeur.Length > 3 Then
                            objOperation.Montant.Currency = strValeur.Substring(0, 3)
                            ' The value after the three-letter currency is the amount:
                            ' "EUR1234,56" gives EUR and 1234.56.
                            objOperation.Montant.Value = Montant(strValeur.Substring(3))
                            objRemise.Montant_Remise.Currency = objOperation.Montant.Currency
                            ' The total is recomputed because Ajouter ran at ":21:", before the
                            ' amount was known.
                            objRemise.Montant_Remise.Value = objRemise.Operations.Sum(Function(o) o.Montant.Value)
                        End If
                    Case "59", "59A", "59F"
                        If objOperation IsNot Nothing Then
                            ' The beneficiary account is created from its "/" line. The name on
                            ' the next line is kept only when that account exists.
                            If intLigneBalise = 0 AndAlso strValeur.StartsWith("/") Then objOperation.Compte_Destinataire = New CompteBancaire With {.Numero_Compte = strValeur.Substring(1).Trim()}
                            If intLigneBalise = 1 AndAlso objOperation.Compte_Destinataire IsNot Nothing Then objOperation.Compte_Destinataire.Libelle_Compte = strValeur.Trim()
                        End If
                End Select
            Next
            objRemise.Compte_Emetteur.Societe_Nom = Societe_Nom
        End Sub

        ''' <summary>Message EDIFACT (PAYMUL, DIRDEB...) : une remise par LIN, une opération par SEQ.</summary>
        Private Sub LireEdifact(ByVal strTexte As String)
            Dim objRemise As Remise = Nothing
            Dim objOperation As OperationRemise = Nothing
            ' Un séparateur précédé du caractère de libération "?" ne sépare pas ; le "?" est retiré des éléments.
            For Each strSegment As String In RegularExpressions.Regex.Split(strTexte.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, ""), "(?<=(?<!\?)(?:\?\?)*)'")
                ' Elements are split on "+" with the same release rule, then every "?x" becomes
                ' "x".
                Dim tabElements() As String = RegularExpressions.Regex.Split(strSegment.Trim(), "(?<=(?<!\?)(?:\?\?)*)\+").Select(Function(s) RegularExpressions.Regex.Replace(s, "\?(.)", "$1")).ToArray()
                ' Returns component intComposant of element intElement, or "" when either index is
                ' out of range, so short segments read as empty values.
                Dim fctComposant = Function(intElement As Integer, intComposant As Integer) As String
                                       If intElement >= tabElements.Length Then Return ""
                                       Dim tab() As String = tabElements(intElement).Split(":"c)
                                       Return If(intComposant < tab.Length, tab(intComposant), "")
                                   End Function
                Select Case tabElements(0)
                    Case "UNH"
                        ' The message type (element 2, first component, for example PAYMUL)
                        ' becomes both the short type and the label.
                        DefinirType(fctComposant(2, 0), General.TypeFichier.EDIFACT, "EDIFACT " & fctComposant(2, 0))
                    Case "DTM"
                        Dim strDate As String = fctComposant(1, 1)
                        ' CCYYMMDD becomes dd/MM/yyyy, and shorter values stay raw. Qualifier 137
                        ' gives the creation date, and 203 the execution date of the current LIN.
                        If strDate.Length >= 8 Then strDate = strDate.Substring(6, 2) & "/" & strDate.Substring(4, 2) & "/" & strDate.Substring(0, 4)
                        If fctComposant(1, 0) = "137" Then Date_Creation = strDate
                        If fctComposant(1, 0) = "203" AndAlso objRemise IsNot Nothing Then objRemise.DateExecution = strDate
                    Case "LIN"
                        objRemise = New Remise
                        RemiseCollection.Add(objRemise)
                        ' Clearing the operation makes the following RFF and MOA segments apply to
                        ' the new remittance until a SEQ arrives.
                        objOperation = Nothing
                    Case "SEQ"
                        If objRemise IsNot Nothing Then
                            objOperation = New OperationRemise
                            objRemise.Ajouter(objOperation)
                        End If
                    Case "RFF"
                        ' Only a reference read between LIN and the first SEQ names the
                        ' remittance.
                        If objRemise IsNot Nothing AndAlso objOperation Is Nothing Then objRemise.Reference_Remise = fctComposant(1, 1)
                    Case "MOA"
                        Dim decValeur As Decimal = Montant(fctComposant(1, 1))
                        Dim strDevise As String = fctComposant(1, 2)
                        If objOperation IsNot Nothing Then
                            objOperation.Montant.Value = decValeur
                            If strDevise <> "" Then objOperation.Montant.Currency = strDevise
                            ' The total is recomputed from all operations, since the amount
                            ' arrives after Ajouter.
                            objRemise.Montant_Remise.Value = objRemise.Operations.Sum(Function(o) o.Montant.Value)
                        ElseIf objRemise IsNot Nothing AndAlso strDevise <> "" Then
                            objRemise.Montant_Remise.Currency = strDevise
                        End If
                    Case "FII"
                        ' The account is in element 2: component 0 is the number and component 2
                        ' the currency, defaulting to EUR. Qualifier OR assigns it to the current
                        ' LIN's emitter, and BF to the current operation's beneficiary.
                        Dim objCompte As New CompteBancaire With {.Numero_Compte = fctComposant(2, 0), .Devise_Compte = If(fctComposant(2, 2) = "", "EUR", fctComposant(2, 2))}
                        If fctComposant(1, 0) = "OR" AndAlso objRemise IsNot Nothing Then
                            objRemise.Compte_Emetteur = objCompte
                            objRemise.Montant_Remise.Currency = objCompte.Devise_Compte
                        ElseIf fctComposant(1, 0) = "BF" AndAlso objOperation IsNot Nothing Then
                            objOperation.Compte_Destinataire = objCompte
                        End If
                    Case "NAD"
                        ' The components of element 4 are joined with spaces to give the name.
                        Dim strNom As String = If(tabElements.Length > 4, tabElements(4).Replace(":", " ").Trim(), "")
                        If fctComposant(1, 0) = "OY" Then
                            Societe_Nom = strNom
                        ElseIf fctComposant(1, 0) = "BE" AndAlso objOperation IsNot Nothing AndAlso objOperation.Compte_Destinataire IsNot Nothing Then
                            objOperation.Compte_Destinataire.Libelle_Compte = strNom
                        End If
                End Select
            Next
            ' Every remittance gets the last OY name read, or "" if none was read.
            For Each objRemiseLue As Remise In RemiseCollection
                objRemiseLue.Compte_Emetteur.Societe_Nom = Societe_Nom
            Next
        End Sub
#End Region

        ''' <summary>Note la remise envoyée dans les relevés prévisionnels (RELEVE, repérée par l'empreinte MD5 du fichier).</summary>
        Public Sub IntegrationEnPrevisionnel()
            Dim strEmpreinte As String
            Using objMd5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
                ' The fingerprint is the MD5 of the raw file bytes, giving 32 uppercase
                ' hexadecimal characters once BitConverter's dashes are removed.
                strEmpreinte = BitConverter.ToString(objMd5.ComputeHash(File.ReadAllBytes(strCheminFichier))).Replace("-", "")
            End Using
            ' Parameterised insert of the fingerprint alone into RELEVE.
            BaseDeDonnees.ExecuterRequete("INSERT INTO RELEVE (REL_CHECKSUM) VALUES (@REL_CHECKSUM)", AccesModules.ListeModule.ModuleReleve.BDD(), False, Nothing, True, -1,
                                          New List(Of Data.SqlClient.SqlParameter) From {New Data.SqlClient.SqlParameter("@REL_CHECKSUM", strEmpreinte)})
        End Sub

    End Class

    ''' <summary>Lecture du contenu des fichiers de remise.</summary>
    Public Module ContenuFichier

        Public Function Extraction_Info_Fichier(ByVal strFichier As String, ByVal blnDetailOperations As Boolean, ByVal blnEntete As Boolean, ByVal blnControle As Boolean) As CLSContenuFichier
            Return New CLSContenuFichier(strFichier, blnDetailOperations, blnEntete, blnControle)
        End Function

        ''' <summary>
        ''' Header reading is forced on and control off. The format is still detected from the
        ''' content, not limited to EDIFACT.
        ''' </summary>
        Public Function ExtractionDetailRemiseEdifact(ByVal strFichier As String, ByVal blnDetailOperations As Boolean) As CLSContenuFichier
            Return New CLSContenuFichier(strFichier, blnDetailOperations, True, False)
        End Function

        ''' <summary>Détail d'une remise reçue (SMR) ; Nothing quand le fichier n'est pas reconnu.</summary>
        Public Function ExtractionDetailRemiseSMR(ByVal strFichier As String, ByVal blnDetailOperations As Boolean, ByVal blnControle As Boolean) As CLSContenuFichier
            Dim objContenu As New CLSContenuFichier(strFichier, blnDetailOperations, True, blnControle)
            ' A missing or unrecognised file gives Nothing rather than an object of type INCONNU.
            Return If(objContenu.Type_Fichier = "INCONNU", Nothing, objContenu)
        End Function

        ''' <summary>
        ''' Rend à jour les parapheurs après une validation : ils relisent la base à chaque
        ''' question, il n'y a donc rien à recharger.
        ''' </summary>
        Public Sub GetAvailableObjParapheurValideur(ByVal strFichier As String)
        End Sub

    End Module

End Namespace
