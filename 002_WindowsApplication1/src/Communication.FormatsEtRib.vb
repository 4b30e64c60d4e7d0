' Helpers for bank remittance files and RIB account numbers: loading a direct-debit XML document
' into a TurboDLL object, expanding placeholders in output file names, detecting a file's format,
' and extracting a five-character bank code from it. Detection_Code_Banque_Remise reads the first
' line and tries TurboDLL's EDIFACT and SEPAMAIL checks. It then reads fixed columns of the flat
' formats, and for XML chooses one of three IBAN scanners by schema validation. The RIB helpers
' cut a RIB into bank, branch, account and key at fixed offsets, and two lookups build SQL filters
' from those parts. Amounts are formatted through a DevExpress TextEdit whose numeric mask comes
' from setEditMaskMontant, and TransformeCDec turns loosely typed values into Decimal.
Imports System.Xml
Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports System.Text
Imports TurboDLL

Partial Public Module Communication

    ''' <summary>
    ''' Desérialise un fichier XMl dans un objet de type DNO
    ''' </summary>
    Public Function DeserialiserXMLDebitDirect_Simple(ByVal strFilePath As String, Optional ByRef Ex_Message As String = "") As TurboDLL.SDD_Simple.Document
        ' The stream is declared outside the Try so that Finally can close it even when a later
        ' constructor throws. On any failure the function returns Nothing and puts the exception
        ' text in Ex_Message; on success Ex_Message is left as the caller passed it.
        Dim fs As FileStream = Nothing
        Dim reader As XmlTextReader
        Dim x As XmlSerializer
        Dim ObjDNO As TurboDLL.SDD_Simple.Document = Nothing

        Try
            x = New XmlSerializer(GetType(TurboDLL.SDD_Simple.Document))
            fs = New FileStream(strFilePath, FileMode.Open, FileAccess.Read)
            reader = New XmlTextReader(fs)
            ObjDNO = DirectCast(x.Deserialize(reader), TurboDLL.SDD_Simple.Document)
        Catch ex As Exception
            Ex_Message = ex.Message
        Finally
            If Not IsNothing(fs) Then fs.Close()
        End Try

        Return ObjDNO
    End Function


    ''' <summary>
    ''' Placeholders are expanded in a fixed order: &amp;QQ, then &amp;JJ, then &amp;S, each
    ''' replacing every occurrence. Example: "PRL_&amp;QQ_&amp;S.txt" with sequence 7 on day 45 of
    ''' the year gives "PRL_045_07.txt". A sequence of 123 is written in full because "00" only sets
    ''' a minimum width. Both date tokens use the local clock at the time of the call.
    ''' </summary>
    Public Function Traitement_Nom_Fichier(ByVal Nom_fichier As String, ByVal Numero_Sequence As Integer) As String
        If InStr(Nom_fichier, "&QQ") > 0 Then
            Dim Sequence_Jour As String = Format(Date.Now.DayOfYear, "000")
            Nom_fichier = Replace(Nom_fichier, "&QQ", Sequence_Jour)
        End If
        If InStr(Nom_fichier, "&JJ") > 0 Then
            ' Year, two-digit month and two-digit day are joined by dashes, so names built with
            ' this token sort by date.
            Dim Date_Traitement As String = Date.Now.Year & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Day, "00")
            Nom_fichier = Replace(Nom_fichier, "&JJ", Date_Traitement)
        End If
        If InStr(Nom_fichier, "&S") > 0 Then
            Nom_fichier = Replace(Nom_fichier, "&S", Format(Numero_Sequence, "00"))
        End If
        Return Nom_fichier
    End Function

    ''' <summary>
    ''' An odd-length input is padded with a leading "0", then each pair of hex digits becomes one
    ''' character through Chr. Example: "414" becomes "0414", giving Chr(4) followed by Chr(20). A
    ''' pair that is not hex makes the conversion throw, and nothing here catches it.
    ''' </summary>
    Public Function ConversionHexToString(ByVal StrHexa As String) As String
        ConversionHexToString = ""
        If StrHexa.Length Mod 2 <> 0 Then
            StrHexa = "0" & StrHexa
        End If
        For i As Integer = 1 To StrHexa.Length Step 2
            ConversionHexToString = ConversionHexToString & Chr(Convert.ToInt32(CDec("&H" & Mid(StrHexa, i, 2))))
        Next
    End Function

    ''' <summary>
    ''' The checks run in a fixed order: EDIFACT, then SEPAMAIL, then the first-line prefixes, then
    ''' XML. A file accepted by an earlier check is answered there even if its first line would also
    ''' match a later one. Any exception anywhere returns "".
    ''' </summary>
    Public Function Detection_Code_Banque_Remise(ByVal strCheminFichier As String) As String
        Try
            ' Only the first line is kept, and the reader is closed at once so the file is not
            ' held open while CLSContenuFichier and the schema checks open it again by path. An
            ' empty file gives Nothing here; Left then yields "" and InStr yields 0, so the result
            ' is "".
            Dim objTextReader As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(strCheminFichier)
            Dim l As String = objTextReader.ReadLine()
            objTextReader.Close()
            Dim Contenu As TurboDLL.CLSContenuFichier

            If Edifact.IsEdifact(strCheminFichier) Then
                Contenu = New CLSContenuFichier(strCheminFichier, False, True, False)
                ' For EDIFACT, the bank code is the first five characters of the issuer account
                ' number.
                Return Strings.Left(Contenu.Compte_Emetteur.Numero_Compte, 5)
            End If
            If TurboDLL.Transmission.IsSEPAMAIL(strCheminFichier) Then
                Dim ContenuSepa As TurboDLL.CLSContenuFichier = New CLSContenuFichier(strCheminFichier, False, True, False)
                ' Only accounts longer than nine characters are used, taking characters 5 to 9.
                ' Shorter accounts fall through to the first-line checks below.
                If ContenuSepa.Compte_Emetteur.Numero_Compte.Length > 9 Then
                    Return Mid(ContenuSepa.Compte_Emetteur.Numero_Compte, 5, 5)
                End If
            End If
            ' Flat formats are recognised by the prefix of the first line; isCFONB uses the same
            ' prefixes except "UNB". Characters 3 and 4 then select the column that holds the bank
            ' code.
            If Left(l, 2) = "03" Or Strings.Left(l, 4) = "EOCA" Or Left(l, 2) = "01" Or Left(l, 2) = "04" Or Left(l, 2) = "09" Or Left(l, 2) = "H " Or Left(l, 3) = "UNB" Then
                ' Mid is 1-based, so Mid(l, 82, 5) returns characters 82 to 86 of the line.
                Select Case Mid(l, 3, 2)
                    Case "60" '--Paiment spot
                        Return Mid(l, 82, 5)
                    Case "02", "08", "27", "28", "76", "85", "86" '--Paiments BPCE et Societe Generale
                        Return Mid(l, 150, 5)
                    Case "PI" '--Paiment international format ETEBAC (SG)
                        Return Mid(l, 205, 5)
                    Case "RF"

                        ' The RFT table in the INI file is a ";"-separated list of
                        ' "code|replacement" pairs. When the table is empty, a default entry is
                        ' written for later calls. This call still holds the empty value, so it
                        ' returns the raw code.
                        Dim strRFT As String = LireFichierINI(GBPEuroIniFile, "RFT", "TABLECODEBANQUE", "")
                        If strRFT = "" Then
                            EcrireFichierINI(GBPEuroIniFile, "RFT", "TABLECODEBANQUE", "00000|00001;")
                        End If
                        Dim strCodeBanque As String = Mid(l, 259, 5)
                        ' Example: with table "12345|67890;" and "12345" at column 259, the result
                        ' is "67890". Splitting at ";" leaves a trailing empty item, which never
                        ' matches.
                        If strRFT.Contains(strCodeBanque & "|") Then
                            Try
                                For Each strRFTline As String In Split(strRFT, ";")
                                    If strRFTline.Contains(strCodeBanque & "|") Then
                                        Dim strBanqueApresTable As String = Split(strRFTline, "|")(1)
                                        Return strBanqueApresTable
                                    End If
                                Next
                            Catch ex As Exception
                                Return strCodeBanque
                            End Try
                        Else
                            Return strCodeBanque
                        End If

                    ' Character 135 says where the code sits: "1" reads columns 140 to 144 and "2"
                    ' reads columns 136 to 140. Any other value falls through to the final Return
                    ' "".
                    Case "CH"
                        Select Case Mid(l, 135, 1)
                            Case "1"
                                Return Mid(l, 140, 5)
                            Case "2"
                                Return Mid(l, 136, 5)
                        End Select
                    Case Else
                        ' Sub-codes not listed above are resolved by the record prefix alone. "01"
                        ' also needs "20" at columns 9 and 10. The prefixes EOCA, 04, 09 and UNB
                        ' have no case here, so they end at Return "".
                        Select Case Left(l, 2)
                            Case "01"
                                If Mid(l, 9, 2) = "20" Then
                                    Return Mid(l, 22, 5)
                                End If
                            Case "03"
                                Return Mid(l, 77, 5)
                            Case "H "
                                ' Reads columns 111 to 115, trimmed. When they are blank, the file
                                ' is parsed and the issuer account number is passed to CutString
                                ' with length 5.
                                Dim strBanqueDD As String = Trim(Mid(l, 111, 5))
                                If (String.IsNullOrEmpty(strBanqueDD)) Then
                                    Dim ContenuSepa As TurboDLL.CLSContenuFichier = New CLSContenuFichier(strCheminFichier, False, True, False)
                                    Return TurboDLL.General.CutString(ContenuSepa.Compte_Emetteur.Numero_Compte, 5)
                                Else
                                    Return strBanqueDD
                                End If
                        End Select
                End Select
            Else

                ' A first line that matches no flat prefix must contain the XML declaration;
                ' otherwise the result is "", not "INCONNU".
                If InStr(l, "<?xml") = 0 Then
                    Return ""
                End If
                ' Schemas are tried in order: pain.001.001.02, pain.001.001.03, then
                ' pain.008.001.02, and the first that validates selects the scanner. XML that
                ' matches none returns "INCONNU", which differs from the "" returned for errors
                ' and non-XML files.
                If isValidFichierXML(strCheminFichier, "pain.001.001.02.xsd") Then
                    Return Detection_Code_Banque_RemiseSCT(strCheminFichier)
                ElseIf isValidFichierXML(strCheminFichier, "pain.001.001.03.xsd") Then
                    Return Detection_Code_Banque_RemiseSCTv4(strCheminFichier)
                ElseIf isValidFichierXML(strCheminFichier, "pain.008.001.02.xsd") Then
                    Return Detection_Code_Banque_RemiseSDD(strCheminFichier)
                Else
                    Return "INCONNU"
                End If

            End If

        Catch ex As Exception
            Return ""
        End Try
        ' Reached when a branch above matched without returning, for example a "CH" record whose
        ' column 135 is neither "1" nor "2".
        Return ""
    End Function

    ''' <summary>
    ''' Scans raw text instead of parsing the XML. It reads at most 32769 bytes (array bound 32768),
    ''' decodes them as UTF-8 and finds the first "&lt;IBAN&gt;" regardless of case. The result is
    ''' the five characters that start four characters after the tag, so "&lt;IBAN&gt;FR7612345..."
    ''' gives "12345". A tag beyond the first block, a missing tag or an I/O error all give "".
    ''' </summary>
    Public Function Detection_Code_Banque_RemiseSCT(ByVal strCheminFichier As String) As String
        Dim fileStr As FileStream = Nothing
        Try
            fileStr = New FileStream(strCheminFichier, FileMode.Open, FileAccess.Read)
            Dim ByteContenu(32768) As Byte
            ' A single Read call is made and the whole buffer is decoded, so the unfilled tail
            ' adds only NUL characters after the real content.
            Dim intNbByte = fileStr.Read(ByteContenu, 0, ByteContenu.Length)
            Dim lPosition = InStr(System.Text.Encoding.UTF8.GetString(ByteContenu), "<IBAN>", CompareMethod.Text)
            If lPosition <= 0 Then
                Throw New Exception("Impossible de trouver l'IBAN dans la remise de SCT")
            End If
            Return Mid(System.Text.Encoding.UTF8.GetString(ByteContenu), lPosition + "<IBAN>".Length + 4, 5)
        Catch ex As Exception
            Return ""
        Finally
            If fileStr IsNot Nothing Then fileStr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same scan as Detection_Code_Banque_RemiseSCT, used for files valid against pain.001.001.03.
    ''' The first "&lt;IBAN&gt;" in the block decides, wherever it appears in the document.
    ''' </summary>
    Public Function Detection_Code_Banque_RemiseSCTv4(ByVal strCheminFichier As String) As String
        Dim fileStr As FileStream = Nothing
        Try
            fileStr = New FileStream(strCheminFichier, FileMode.Open, FileAccess.Read)
            Dim ByteContenu(32768) As Byte
            Dim intNbByte = fileStr.Read(ByteContenu, 0, ByteContenu.Length)
            Dim lPosition = InStr(System.Text.Encoding.UTF8.GetString(ByteContenu), "<IBAN>", CompareMethod.Text)
            If lPosition <= 0 Then
                Throw New Exception("Impossible de trouver l'IBAN dans la remise de SCT")
            End If
            Return Mid(System.Text.Encoding.UTF8.GetString(ByteContenu), lPosition + "<IBAN>".Length + 4, 5)


        Catch ex As Exception
            Return ""
        Finally
            If fileStr IsNot Nothing Then fileStr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same scan for pain.008.001.02 files: the first IBAN met in the first block is used,
    ''' whichever element encloses it.
    ''' </summary>
    Public Function Detection_Code_Banque_RemiseSDD(ByVal strCheminFichier As String) As String
        Dim fileStr As FileStream = Nothing
        Try

            fileStr = New FileStream(strCheminFichier, FileMode.Open, FileAccess.Read)
            Dim ByteContenu(32768) As Byte
            Dim intNbByte = fileStr.Read(ByteContenu, 0, ByteContenu.Length)
            Dim lPosition = InStr(System.Text.Encoding.UTF8.GetString(ByteContenu), "<IBAN>", CompareMethod.Text)
            If lPosition <= 0 Then
                Throw New Exception("Impossible de trouver l'IBAN dans la remise de SCT")
            End If
            Return Mid(System.Text.Encoding.UTF8.GetString(ByteContenu), lPosition + "<IBAN>".Length + 4, 5)
        Catch ex As Exception
            Return ""
        Finally
            If fileStr IsNot Nothing Then fileStr.Close()
        End Try
    End Function

    'Mise en Forme du montant avec les espaces
    Public Function FormaterMontant(ByVal sMontantBrut As String, Optional ByVal intNbDecimales As Integer = 2) As String
        ' A DevExpress TextEdit created for this call does the formatting. The raw amount is set
        ' as Text, then a numeric mask from setEditMaskMontant(30, intNbDecimales) is applied with
        ' UseMaskAsDisplayFormat, and Text is read back.
        Dim _TextEdit As New Global.DevExpress.XtraEditors.TextEdit()
        _TextEdit.Text = sMontantBrut
        _TextEdit.Properties.Mask.UseMaskAsDisplayFormat = True
        _TextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        _TextEdit.Properties.Mask.EditMask = setEditMaskMontant(30, intNbDecimales)
        Try
            ' When EditValue's string form starts with "-", a minus sign is prepended to Text. If
            ' CStr of EditValue throws, Text is returned unchanged.
            If Left(CStr(_TextEdit.EditValue), 1) = "-" Then
                Return "-" & _TextEdit.Text
            Else
                Return _TextEdit.Text
            End If
        Catch ex As Exception
            Return _TextEdit.Text
        End Try
    End Function

    ''' <summary>
    ''' The integer part has intLongueurAvantVirgule digit places, following the .NET custom format
    ''' convention: the last place is "0" (always shown), the others are "#", with "," every three
    ''' places from the right. It is followed by "." and intLongueurDecimale zeros, then ";".
    ''' Example: (4, 2) gives "#,##0.00;" and (0, 2) gives ".00;". A length outside 0 to 30 adds
    ''' nothing for its part; an out-of-range decimal length also drops the ";".
    ''' </summary>
    Public Function setEditMaskMontant(ByVal intLongueurAvantVirgule As Integer, Optional ByVal intLongueurDecimale As Integer = 2) As String
        Dim strMaskPartieEntier As String = Nothing
        Select Case intLongueurAvantVirgule
            Case 0
                strMaskPartieEntier = ""
            Case 1
                strMaskPartieEntier = "0"
            Case 2
                strMaskPartieEntier = "#0"
            Case 3
                strMaskPartieEntier = "##0"
            Case 4
                strMaskPartieEntier = "#,##0"
            Case 5
                strMaskPartieEntier = "##,##0"
            Case 6
                strMaskPartieEntier = "###,##0"
            Case 7
                strMaskPartieEntier = "#,###,##0"
            Case 8
                strMaskPartieEntier = "##,###,##0"
            Case 9
                strMaskPartieEntier = "###,###,##0"
            Case 10
                strMaskPartieEntier = "#,###,###,##0"
            Case 11
                strMaskPartieEntier = "##,###,###,##0"
            Case 12
                strMaskPartieEntier = "###,###,###,##0"
            Case 13
                strMaskPartieEntier = "#,###,###,###,##0"
            Case 14
                strMaskPartieEntier = "##,###,###,###,##0"
            Case 15
                strMaskPartieEntier = "###,###,###,###,##0"
            Case 16
                strMaskPartieEntier = "#,###,###,###,###,##0"
            Case 17
                strMaskPartieEntier = "##,###,###,###,###,##0"
            Case 18
                strMaskPartieEntier = "###,###,###,###,###,##0"
            Case 19
                strMaskPartieEntier = "#,###,###,###,###,###,##0"
            Case 20
                strMaskPartieEntier = "##,###,###,###,###,###,##0"
            Case 21
                strMaskPartieEntier = "###,###,###,###,###,###,##0"
            Case 22
                strMaskPartieEntier = "#,###,###,###,###,###,###,##0"
            Case 23
                strMaskPartieEntier = "##,###,###,###,###,###,###,##0"
            Case 24
                strMaskPartieEntier = "###,###,###,###,###,###,###,##0"
            Case 25
                strMaskPartieEntier = "#,###,###,###,###,###,###,###,##0"
            Case 26
                strMaskPartieEntier = "##,###,###,###,###,###,###,###,##0"
            Case 27
                strMaskPartieEntier = "###,###,###,###,###,###,###,###,##0"
            Case 28
                strMaskPartieEntier = "#,###,###,###,###,###,###,###,###,##0"
            Case 29
                strMaskPartieEntier = "##,###,###,###,###,###,###,###,###,##0"
            Case 30
                strMaskPartieEntier = "###,###,###,###,###,###,###,###,###,##0"
        End Select

        'Ajout Partie décimales
        Select Case intLongueurDecimale
            Case 0
                strMaskPartieEntier = strMaskPartieEntier & ";"
            Case 1
                strMaskPartieEntier = strMaskPartieEntier & ".0;"
            Case 2
                strMaskPartieEntier = strMaskPartieEntier & ".00;"
            Case 3
                strMaskPartieEntier = strMaskPartieEntier & ".000;"
            Case 4
                strMaskPartieEntier = strMaskPartieEntier & ".0000;"
            Case 5
                strMaskPartieEntier = strMaskPartieEntier & ".00000;"
            Case 6
                strMaskPartieEntier = strMaskPartieEntier & ".000000;"
            Case 7
                strMaskPartieEntier = strMaskPartieEntier & ".0000000;"
            Case 8
                strMaskPartieEntier = strMaskPartieEntier & ".00000000;"
            Case 9
                strMaskPartieEntier = strMaskPartieEntier & ".000000000;"
            Case 10
                strMaskPartieEntier = strMaskPartieEntier & ".0000000000;"
            Case 11
                strMaskPartieEntier = strMaskPartieEntier & ".00000000000;"
            Case 12
                strMaskPartieEntier = strMaskPartieEntier & ".000000000000;"
            Case 13
                strMaskPartieEntier = strMaskPartieEntier & ".0000000000000;"
            Case 14
                strMaskPartieEntier = strMaskPartieEntier & ".00000000000000;"
            Case 15
                strMaskPartieEntier = strMaskPartieEntier & ".000000000000000;"
            Case 16
                strMaskPartieEntier = strMaskPartieEntier & ".0000000000000000;"
            Case 17
                strMaskPartieEntier = strMaskPartieEntier & ".00000000000000000;"
            Case 18
                strMaskPartieEntier = strMaskPartieEntier & ".000000000000000000;"
            Case 19
                strMaskPartieEntier = strMaskPartieEntier & ".0000000000000000000;"
            Case 20
                strMaskPartieEntier = strMaskPartieEntier & ".00000000000000000000;"
            Case 21
                strMaskPartieEntier = strMaskPartieEntier & ".000000000000000000000;"
            Case 22
                strMaskPartieEntier = strMaskPartieEntier & ".0000000000000000000000;"
            Case 23
                strMaskPartieEntier = strMaskPartieEntier & ".00000000000000000000000;"
            Case 24
                strMaskPartieEntier = strMaskPartieEntier & ".000000000000000000000000;"
            Case 25
                strMaskPartieEntier = strMaskPartieEntier & ".0000000000000000000000000;"
            Case 26
                strMaskPartieEntier = strMaskPartieEntier & ".00000000000000000000000000;"
            Case 27
                strMaskPartieEntier = strMaskPartieEntier & ".000000000000000000000000000;"
            Case 28
                strMaskPartieEntier = strMaskPartieEntier & ".0000000000000000000000000000;"
            Case 29
                strMaskPartieEntier = strMaskPartieEntier & ".00000000000000000000000000000;"
            Case 30
                strMaskPartieEntier = strMaskPartieEntier & ".000000000000000000000000000000;"
        End Select

        Return strMaskPartieEntier
    End Function

    ''' <summary>
    ''' The four getters share one layout: bank code at offsets 0 to 4, branch at 5 to 9, account at
    ''' 10 to 20, key at 21 to 22. Example: "12345678901234567890123" gives "12345", "67890",
    ''' "12345678901" and "23". A string that is too short or Nothing throws inside the Try, and the
    ''' getter returns "".
    ''' </summary>
    Public Function GetCodeBanqueFromRIB(ByVal strRib As String) As String
        Try
            Return strRib.Substring(0, 5)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Needs at least 10 characters; a shorter RIB gives "".
    ''' </summary>
    Public Function GetCodeGuichetFromRIB(ByVal strRib As String) As String
        Try
            Return strRib.Substring(5, 5)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Needs at least 21 characters; a shorter RIB gives "".
    ''' </summary>
    Public Function GetNumeroDeCompteFromRIB(ByVal strRib As String) As String
        Try
            Return strRib.Substring(10, 11)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Needs at least 23 characters; a 22-character RIB gives "", not a one-character key, and any
    ''' characters past 23 are ignored.
    ''' </summary>
    Public Function GetClefRibFromRIB(ByVal strRib As String) As String
        Try
            Return strRib.Substring(21, 2)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Spaces are removed first, so a RIB laid out by GeneralFormaterRIB still splits at the right
    ''' offsets. Each part has its single quotes doubled before going into the quoted literals of
    ''' the filter. RecupererDonneeChamp then reads DOS_CODE from DOMICILIATION_SOCIETE in the
    ''' company module database. A part that is "" because the RIB is short is compared as an empty
    ''' literal.
    ''' </summary>
    Public Function GetDosCodeFromRIB(ByVal strRib As String) As String
        strRib = strRib.Replace(" ", "")
        Dim strCritereRecherche = String.Format("DOS_CB = '{0}' AND DOS_CG = '{1}' AND DOS_COMPTE = '{2}' AND DOS_CLERIB = '{3}'",
                                                GetCodeBanqueFromRIB(strRib).Replace("'", "''"),
                                                GetCodeGuichetFromRIB(strRib).Replace("'", "''"),
                                                GetNumeroDeCompteFromRIB(strRib).Replace("'", "''"),
                                                GetClefRibFromRIB(strRib).Replace("'", "''"))
        Dim strDosCode As String = RecupererDonneeChamp(Acces_Donnees.ListeModule.ModuleSociete.BDD(), "DOMICILIATION_SOCIETE", "DOS_CODE", strCritereRecherche, "")
        Return strDosCode
    End Function

    ''' <summary>
    ''' Same lookup, against DOMICILIATION_DESTINATAIRE in the direct-debit module database,
    ''' returning DOD_CODE. Here strRib is used as given, with no spaces removed, so the offsets
    ''' apply to the raw text.
    ''' </summary>
    Public Function GetDodCodeFromRIB(ByVal strRib As String) As String
        Dim strCritereRecherche = String.Format("DOD_CB = '{0}' AND DOD_CG = '{1}' AND DOD_COMPTE = '{2}' AND DOD_CLERIB = '{3}'",
                                                GetCodeBanqueFromRIB(strRib).Replace("'", "''"),
                                                GetCodeGuichetFromRIB(strRib).Replace("'", "''"),
                                                GetNumeroDeCompteFromRIB(strRib).Replace("'", "''"),
                                                GetClefRibFromRIB(strRib).Replace("'", "''"))
        Dim strDodCode As String = RecupererDonneeChamp(Acces_Donnees.ListeModule.ModulePrelevement.BDD(), "DOMICILIATION_DESTINATAIRE", "DOD_CODE", strCritereRecherche, "")
        Return strDodCode
    End Function

    ''' <summary>
    ''' Inserts spaces between bank code, branch, account and key: "12345678901234567890123" becomes
    ''' "12345 67890 12345678901 23". The key is whatever follows the first 21 characters, so it can
    ''' be empty or any length. An input shorter than 21 characters, or Nothing, makes Substring
    ''' throw, and the input is returned as received.
    ''' </summary>
    Public Function GeneralFormaterRIB(ByVal strRIB As String) As String
        Dim RIBAideSaisie As String = ""
        Dim strRIBOrigine As String = strRIB
        Try
            Dim CB As String
            Dim CG As String
            Dim NC As String
            Dim CLE As String

            CB = strRIB.Substring(0, 5)
            strRIB = strRIB.Remove(0, 5)
            CG = strRIB.Substring(0, 5)
            strRIB = strRIB.Remove(0, 5)
            NC = strRIB.Substring(0, 11)
            strRIB = strRIB.Remove(0, 11)
            CLE = strRIB
            RIBAideSaisie = CB & " " & CG & " " & NC & " " & CLE

        Catch ex As Exception
            RIBAideSaisie = strRIBOrigine
        End Try
        Return RIBAideSaisie
    End Function
    ''' <summary>
    ''' Retourne vrai si le fichier passé en paramètre est un fichier XML.
    ''' </summary>
    Public Function isXML(ByVal StrPathFile As String) As Boolean
        ' StreamReader skips a byte order mark. The method reads up to ten characters and looks
        ' for "<?xml" among them. The array declared with bound 10 has eleven slots, so the last
        ' slot always stays the NUL character. Errors opening the file are not caught and reach
        ' the caller.
        Dim objTextReader As IO.StreamReader = New IO.StreamReader(StrPathFile)
        Dim BufferRead(10) As Char
        objTextReader.ReadBlock(BufferRead, 0, 10)
        objTextReader.Close()
        Dim chaine As String = ""
        For compt As Integer = 0 To BufferRead.Length - 1
            chaine = chaine & BufferRead(compt)
        Next
        If InStr(chaine, "<?xml") <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Retourne vrai si le contenu du tableau de byte passé en paramètre est du XML.
    ''' </summary>
    Public Function isXML(ByRef ByteContenu() As Byte) As Boolean
        ' Needs more than ten bytes, so a ten-byte input returns False. Only the first ten bytes
        ' are decoded, with Encoding.Default. After a three-byte UTF-8 mark, the five characters
        ' of "<?xml" still fit within the ten.
        If ByteContenu.Length <= 10 Then Return False
        Dim chaine As String = System.Text.Encoding.Default.GetString(ByteContenu, 0, 10)
        If InStr(chaine, "<?xml") <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Retourne vrai si le fichier est un CFONB.
    ''' </summary>
    Public Function isCFONB(ByVal StrPathFile As String) As Boolean
        ' Uses the same ten-character read as isXML. The file counts as CFONB when it starts with
        ' one of the first-line prefixes Detection_Code_Banque_Remise accepts, except "UNB". Any
        ' error, including a missing file, returns False.
        Try
            Dim objTextReader As IO.StreamReader = New IO.StreamReader(StrPathFile)
            Dim BufferRead(10) As Char
            objTextReader.ReadBlock(BufferRead, 0, 10)
            objTextReader.Close()
            Dim chaine As String = ""
            For compt As Integer = 0 To BufferRead.Length - 1 : chaine = chaine & BufferRead(compt) : Next
            If Left(chaine, 2) = "03" Or Strings.Left(chaine, 4) = "EOCA" Or Left(chaine, 2) = "01" Or Left(chaine, 2) = "04" Or Left(chaine, 2) = "09" Or Left(chaine, 2) = "H " Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Si possible, transfome l'objet passé en paramètre en decimal.
    ''' </summary>
    ''' <param name="valeurParDefaut">Par defaut 0</param>
    Public Function TransformeCDec(ByVal objObject As Object, Optional ByVal valeurParDefaut As Decimal = 0) As Decimal
        ' Nothing, DBNull and the empty string give the default; other values are converted
        ' according to their runtime type name.
        If IsNothing(objObject) Then Return valeurParDefaut
        If IsDBNull(objObject) Then Return valeurParDefaut

        If objObject.GetType().ToString = GetType(System.String).ToString Then
            If CType(objObject, String).ToString = "" Then
                Return valeurParDefaut
            Else
                Dim result As Decimal = valeurParDefaut
                ' Strings are parsed with the current culture, at most twice. The first try turns
                ' every "." into ","; the second runs only if the result still equals the default
                ' and turns every "," into ".". Example: under a culture whose decimal separator
                ' is ",", "12.50" becomes "12,50" and gives 12.5 on the first try. A string that
                ' parses to the default itself, such as "0" with default 0, also runs the second
                ' try.
                If Not Decimal.TryParse(objObject.ToString.Replace(".", ","), result) Then result = valeurParDefaut
                If result = valeurParDefaut AndAlso Not Decimal.TryParse(objObject.ToString.Replace(",", "."), result) Then result = valeurParDefaut
                Return result
            End If
        End If
        ' A date gives its OLE Automation day number (days since 30/12/1899, time as the fraction).
        If objObject.GetType().ToString = GetType(System.DateTime).ToString Then Return CDec(CDate(objObject).ToOADate)
        ' Int32, Double, Decimal and Int16 are converted directly. Boolean goes through VB's CDec,
        ' so True gives -1 and False gives 0. Any other type, such as Int64, Single or Byte,
        ' returns the default.
        If objObject.GetType().ToString = GetType(System.Int32).ToString Then Return CDec(objObject)
        If objObject.GetType().ToString = GetType(System.Double).ToString Then Return CDec(objObject)
        If objObject.GetType().ToString = GetType(System.Decimal).ToString Then Return CDec(objObject)
        If objObject.GetType().ToString = GetType(System.Int16).ToString Then Return CDec(objObject)
        If objObject.GetType().ToString = GetType(System.Boolean).ToString Then Return CDec(objObject)
        Return valeurParDefaut
    End Function


End Module
