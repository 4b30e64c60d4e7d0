' Supports EBICS transfers with shared helper functions. One group rebuilds a downloaded order
' from base64 segments in "log\Buffer.tmp", decrypts it through the shared GblClsZALDALIX instance
' and decompresses it into the target file. Another group builds RSA key values from certificates,
' stores certificate hashes in the profile tables and checks from those tables whether INI or HIA
' still has to be sent. A four-character order ID is kept as a counter in a file. Fixed-length
' bank files are split into CRLF-terminated records before further processing.
Imports System.Security.Cryptography.X509Certificates
Imports System.IO
Imports Xceed.Zip
Imports TurboDLL
Imports System.Text
Imports System.Xml
Partial Module Classes_Teletransmission_EBICS

    ''' <summary>
    ''' Decodes every segment into one temporary file, frees the segment strings, decrypts the file
    ''' in place with the transaction key, then returns the result of DecompressionBigFile writing
    ''' into NomFichier. Any exception is rethrown as a new exception carrying only the prefixed
    ''' message.
    ''' </summary>
    Function Extraction_Order_Data_Big_File(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Try
            Dim intErr As Integer = 0
            GC.Collect()
            '============================================================
            ' ECRITURE DES DONNEES DANS LE BUFFER + SAUVEGARDE 1 GROS FICHIER 
            '============================================================
            Dim strResultat As String = Application.StartupPath & "\log\Buffer.tmp"

            If File.Exists(strResultat) Then File.Delete(strResultat)
            Using strouctureFichier As New FileStream(strResultat, FileMode.Create)
                Dim btDonnee() As Byte
                ' Segments are appended in index order, so the file is the plain concatenation of
                ' the decoded parts and the TabSegments order must match the order of the
                ' transfer.
                For i As Integer = 0 To MyCLSTeletransmissionEBICS.TabSegments.Count - 1
                    btDonnee = FromBase64(MyCLSTeletransmissionEBICS.TabSegments(i))
                    strouctureFichier.Write(btDonnee, 0, btDonnee.Length)
                Next
            End Using

            ' After this loop TabSegments holds only empty strings, which lets the following
            ' GC.Collect reclaim the base64 text; callers cannot read the segments again.
            For i As Integer = 0 To MyCLSTeletransmissionEBICS.TabSegments.Count - 1
                MyCLSTeletransmissionEBICS.TabSegments(i) = ""
            Next

            GC.Collect()
            '============================================================
            ' DECHIFFREMENT 1 BLOC + DECOMPRESSION
            '============================================================
            Call GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "ENC")
            intErr = GblClsZALDALIX.DeChiffrement_AES_Big_File(MyCLSTeletransmissionEBICS.TransactionKey, strResultat)

            ' Only a -1 from the first routine triggers the Bouncy routine on the same key and
            ' file, and its code replaces intErr.
            If intErr = -1 Then
                intErr = GblClsZALDALIX.DeChiffrement_AES_Bouncy(MyCLSTeletransmissionEBICS.TransactionKey, strResultat)
            End If

            ' Any other non-zero code goes to GestionExceptionEBICS; decompression still runs
            ' afterwards unless that call throws.
            If intErr <> 0 Then
                Call GestionExceptionEBICS(intErr, "")
            End If

            Return Compress.DecompressionBigFile(strResultat, MyCLSTeletransmissionEBICS.NomFichier)
        Catch ex As Exception
            Throw New Exception("Extraction Big File : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reads the certificate's RSA public key, exports it with ToXmlString(False), and copies the
    ''' decoded Modulus and Exponent into a new RSAKeyValue. On any failure the error is logged and
    ''' Nothing is returned, so callers must test the result.
    ''' </summary>
    Public Function X509DataToRSAKey(ByRef X509ByteArray() As Byte) As RSAKeyValue

        Dim objX509 As X509Certificate2 = Nothing

        Try

            'On crée la clé RSA à partir du certificat
            objX509 = New X509Certificate2(X509ByteArray)
            Dim objRSA As System.Security.Cryptography.RSACryptoServiceProvider = CType(objX509.PublicKey.Key, System.Security.Cryptography.RSACryptoServiceProvider)

            Dim Xmlstring As String = objRSA.ToXmlString(False)

            Dim XmlModulus As String = String.Empty
            Dim XmlExponent As String = String.Empty

            Using XmlR As XmlReader = XmlReader.Create(New StringReader(Xmlstring))

                ' ReadElementContentAsString leaves the reader on the node after Modulus, which in
                ' ToXmlString output is the Exponent element. MoveToAttribute finds no such
                ' attribute and does not move, so the second read returns the exponent.
                XmlR.ReadToFollowing("Modulus")
                XmlModulus = XmlR.ReadElementContentAsString()
                XmlR.MoveToAttribute("Exponent")
                XmlExponent = XmlR.ReadElementContentAsString()
            End Using

            Dim ExponentArray() As Byte = Convert.FromBase64String(XmlExponent)
            Dim ModulusArray() As Byte = Convert.FromBase64String(XmlModulus)

            Dim MyRSAKeyValue As New RSAKeyValue()
            ' Each array is sized to the exact decoded length; a 128-byte modulus gives
            ' ReDim(127).
            ReDim MyRSAKeyValue.Exponent(ExponentArray.Length - 1)
            ReDim MyRSAKeyValue.Modulus(ModulusArray.Length - 1)

            Array.Copy(ExponentArray, MyRSAKeyValue.Exponent, ExponentArray.Length)
            Array.Copy(ModulusArray, MyRSAKeyValue.Modulus, ModulusArray.Length)

            Return MyRSAKeyValue

        Catch ex As Exception
            AddErreurSev2ToLog(String.Format("X509DataToRSAKey > ERR > {0} {1}", ex.Message, ex.StackTrace))
            Return Nothing

        Finally

            ' Reset runs on success and failure; the key bytes were already copied, so the
            ' returned value does not depend on the certificate object.
            If objX509 IsNot Nothing Then objX509.Reset()

        End Try

    End Function

    ''' <summary>
    ''' Reads the last ID from the file named in the INI (default OrderId.txt under the startup
    ''' folder), increments it as a four-character counter, writes it back and returns it. Stored
    ''' values shorter than 3 characters restart from "A001", and values longer than 4 restart from
    ''' "B001".
    ''' </summary>
    Public Function Generate_Order_Id() As String

        Dim strOrderID As String

        Try

            Dim strOrderID_File As String = General.LireFichierINI(General.IniFile, "EBICS", "PATH_ORDER_ID", Application.StartupPath & "\OrderId.txt")
            strOrderID = ""

            If File.Exists(strOrderID_File) Then
                strOrderID = File.ReadAllText(strOrderID_File)
                If strOrderID.Length < 3 Then
                    strOrderID = "A001"
                End If
                If strOrderID.Length > 4 Then
                    strOrderID = "B001"
                End If
            Else
                ' With no counter file yet, the seed is random when a ClsZALDALIX instance exists,
                ' otherwise "A001".
                If GblClsZALDALIX IsNot Nothing Then
                    strOrderID = GblClsZALDALIX.Generate_Nonce(4)
                Else
                    strOrderID = "A001"
                End If
            End If

            Dim tabC As Char() = strOrderID.ToCharArray()

            ' The increment runs from the rightmost character. A character past 'Z' (code 90)
            ' becomes '0', or 'A' in the first position, and the carry moves left. Otherwise the
            ' next character is stored, with codes 58–64 (just after '9') jumping to 'A', and the
            ' loop stops. Examples: "A001" gives "A002", "A009" gives "A00A", "A00Z" gives "A010",
            ' and "ZZZZ" gives "A000".
            For i As Integer = 3 To 0 Step -1
                Dim val As Integer = Asc(strOrderID(i))
                val += 1
                If val > 90 Then
                    If i <> 0 Then
                        tabC(i) = "0"c
                    Else
                        tabC(i) = "A"c
                    End If
                Else
                    If (val < 65 AndAlso val > 57) Then
                        tabC(i) = "A"c
                    Else
                        tabC(i) = ChrW(val)
                    End If
                    Exit For
                End If
            Next

            ' A first character outside A–Z, such as a digit, is replaced by 'A', so every ID
            ' returned from this path starts with a letter.
            If Asc(tabC(0)) < 65 OrElse Asc(tabC(0)) > 90 Then
                tabC(0) = "A"c
            End If

            strOrderID = CStr(tabC(0)) & CStr(tabC(1)) & CStr(tabC(2)) & CStr(tabC(3))

            ' The file is overwritten before returning, so the next call continues from this
            ' value.
            System.IO.File.WriteAllText(strOrderID_File, strOrderID)

            Return strOrderID

        Catch ex As Exception
            ' The fallback ID is a random uppercase letter plus three characters from
            ' Generate_Nonce. It is not written to the counter file, so the counter is unchanged.
            Dim s As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
            Dim characters As Char() = s.ToCharArray()
            Dim r As New Random()
            Dim x As Char = characters(r.Next(0, 26))
            'On retourne la première lettre aléatoirement et 3 caractères aléatoires également
            Return (CStr(x) & Generate_Nonce(3)).ToUpper
        End Try

    End Function

    ''' <summary>
    ''' Fills Longueur non-zero random bytes and maps each to one of the 22 characters by modulo.
    ''' Byte 23 gives 23 Mod 22 = 1, which is 'b' and then 'B' after ToUpper. Because of the final
    ''' ToUpper, the result holds only digits and A–F.
    ''' </summary>
    Public Function Generate_Nonce(Optional ByVal Longueur As Integer = 32) As String

        Dim chars As Char() = "abcdefABCDEF1234567890".ToCharArray()
        Dim data As Byte() = New Byte(0) {}
        Dim crypto As New System.Security.Cryptography.RNGCryptoServiceProvider()

        crypto.GetNonZeroBytes(data)

        data = New Byte(Longueur - 1) {}
        crypto.GetNonZeroBytes(data)

        Dim result As New StringBuilder(Longueur)

        For Each b As Byte In data
            result.Append(chars(b Mod (chars.Length)))
        Next

        Return result.ToString.ToUpper

    End Function

    ''' <summary>
    ''' Matches the 14 codes exactly and case-sensitively; any other string falls through and
    ''' returns the default OrderTType value (0) instead of raising an error.
    ''' </summary>
    Public Function StrToOrderType(ByVal StrOrderType As String) As OrderTType

        Select Case StrOrderType
            Case "INI" : Return OrderTType.INI
            Case "HIA" : Return OrderTType.HIA
            Case "PUB" : Return OrderTType.PUB
            Case "HCA" : Return OrderTType.HCA
            Case "HCS" : Return OrderTType.HCS
            Case "SPR" : Return OrderTType.SPR
            Case "HPD" : Return OrderTType.HPD
            Case "HPB" : Return OrderTType.HPB
            Case "FUL" : Return OrderTType.FUL
            Case "FDL" : Return OrderTType.FDL
            Case "HEV" : Return OrderTType.HEV
            Case "HTD" : Return OrderTType.HTD
            Case "HKD" : Return OrderTType.HKD
            Case "PTK" : Return OrderTType.PTK
        End Select

    End Function

    ''' <summary>
    ''' Base64-encodes the authentication, encryption and signature certificates and hashes each
    ''' one. All six values go into the profile row for this user, partner and server, where the
    ''' server is matched by host ID and URL. The SQL path is used when glstBddSql lists the
    ''' transmission module's database; otherwise General.ExecuterRequete runs the query.
    ''' </summary>
    Public Function Update_Hash_And_Certificate(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Boolean

        Try

            Dim StrX589CertificateAUT As String = ToBase64(MyCLSTeletransmissionEBICS.Client.X509Auth.X509Certificate)
            Dim strHASHCertAUT As String

            strHASHCertAUT = Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.Client.X509Auth.X509Certificate)
            Dim StrX589CertificateENC As String = ToBase64(MyCLSTeletransmissionEBICS.Client.X509Encr.X509Certificate)
            Dim strHASHCertENC As String

            strHASHCertENC = Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.Client.X509Encr.X509Certificate)
            Dim StrX589Certificate As String = ToBase64(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate)
            Dim strHASHCert As String

            strHASHCert = Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate)

            'Sauvegarde des certificats et des empreintes en base
            Dim StrQuery As String = "UPDATE SERV_EBICS_PROFIL SET CERT_SIGN_X509 = '" & StrX589Certificate & "', CERT_SIGN_HASH = '" & strHASHCert &
                "', CERT_AUTH_X509 = '" & StrX589CertificateAUT & "', CERT_AUTH_HASH = '" & strHASHCertAUT &
                "', CERT_ENCR_X509 = '" & StrX589CertificateENC & "', CERT_ENCR_HASH = '" & strHASHCertENC &
                "' WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") & "' AND PARTNERID ='" &
                Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" &
                Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"
            Dim intResult As Integer = 0
            'SI ON EST EN SQL
            If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
                intResult = BaseDeDonnees.ExecuterRequete(StrQuery, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
            Else
                intResult = General.ExecuterRequete(StrQuery, "")
            End If

            ' True is returned whatever intResult is, even when no row matched; only an exception
            ' gives False.
            Return True

        Catch ex As Exception
            Ecrit_Log_Exception(ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Returns True, meaning INI is still to be done, when no joined SERV_EBICS/SERV_EBICS_PROFIL
    ''' row with INI = 'OK' exists for this partner, user, URL and host. A Nothing result also
    ''' counts as still to be done.
    ''' </summary>
    Public Function blnINIAFaire(ByVal Operation As TOperation) As Boolean

        Dim strRequete As String
        Dim DsSelect As DataTable

        strRequete = "SELECT * FROM SERV_EBICS, SERV_EBICS_PROFIL WHERE PARTNERID ='" & Replace(Operation.ClsEBICS.PartnerId, "'", "''") & "' AND USERID ='" &
        Replace(Operation.ClsEBICS.UserId, "'", "''") & "' AND URL ='" & Replace(Operation.ClsEBICS.URL, "'", "''") & "' AND INI ='OK' AND SERV_EBICS.ID_SERVEUR = SERV_EBICS_PROFIL.ID_SERVEUR AND HOSTID ='" & Replace(Operation.ClsEBICS.HostId, "'", "''") & "';"

        DsSelect = RecupererDonneesBase(strRequete, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

        If DsSelect Is Nothing OrElse (DsSelect IsNot Nothing AndAlso DsSelect.Rows.Count = 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same test as blnINIAFaire, applied to the HIA column.
    ''' </summary>
    Public Function blnHIAAFaire(ByVal Operation As TOperation) As Boolean

        Dim strRequete As String
        Dim DsSelect As DataTable

        strRequete = "SELECT * FROM SERV_EBICS, SERV_EBICS_PROFIL WHERE PARTNERID ='" & Replace(Operation.ClsEBICS.PartnerId, "'", "''") & "' AND USERID ='" &
        Replace(Operation.ClsEBICS.UserId, "'", "''") & "' AND URL ='" & Replace(Operation.ClsEBICS.URL, "'", "''") & "' AND HIA ='OK' AND SERV_EBICS.ID_SERVEUR = SERV_EBICS_PROFIL.ID_SERVEUR AND HOSTID ='" & Replace(Operation.ClsEBICS.HostId, "'", "''") & "';"

        DsSelect = RecupererDonneesBase(strRequete, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

        If DsSelect Is Nothing OrElse (DsSelect IsNot Nothing AndAlso DsSelect.Rows.Count = 0) Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Prepares a received file for later use. XML is split by GestionFichierXML. A zip is
    ''' extracted next to itself and deleted once ExtractTo reports success. PDFs and formats
    ''' without any of the listed markers are left unchanged. Otherwise the record length is taken
    ''' from FileFormat, and a file that has no line break in its first record is rewritten with
    ''' CRLF after each record.
    ''' </summary>
    Public Function Controle_et_Decoupage_CFONB_BigFile(ByRef MyCSLTeletransmission As CLSTeletransmissionEBICS) As Integer

        Try

            '---------------------------------------------------------------------
            ' Controle et découpage : 
            ' Si c'est de la CFONB alors on récupère la taille de l'enregistrement
            ' On ouvre le fichier et on lis x fois la taille de l'enregistrement
            ' On écrit ces x premier octes dans un fichier temp jusqu'a la fin du fichier
            '---------------------------------------------------------------------
            If isXML(MyCSLTeletransmission.NomFichier) Then
                Call GestionFichierXML.DecoupageXMLBigFile(MyCSLTeletransmission.NomFichier)
                Return 0
            End If

            If isFichierZip(MyCSLTeletransmission.NomFichier) Then
                Dim MyZipFile As New ZipFile(MyCSLTeletransmission.NomFichier)
                'on extrait le fichier temporaire
                Dim blnok As Boolean = MyZipFile.ExtractTo(IO.Path.GetDirectoryName(MyCSLTeletransmission.NomFichier), IO.Path.GetExtension(MyCSLTeletransmission.NomFichier))
                If blnok = True Then
                    File.Delete(MyCSLTeletransmission.NomFichier)
                End If
                Return 0
            End If

            If IsPdfFile(MyCSLTeletransmission.NomFichier) Then
                Return 0
            End If

            If InStr(MyCSLTeletransmission.FileFormat.ToLower, "cfonb", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, ".240.", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, "frfcv", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, "tcb", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, "nbpn", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, "camt.052", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, "camt.053", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, "camt.xxx.brs2240.rdd", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, "camt.xxx.240.dri.fcb", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, "camt.xxx.brs7240.rct", CompareMethod.Binary) = 0 _
                AndAlso InStr(MyCSLTeletransmission.FileFormat.ToLower, "camt.054", CompareMethod.Binary) = 0 Then
                Return 0
            End If

            'On vérifie le type de fichier
            Dim StrTypeFichier As String
            StrTypeFichier = MyCSLTeletransmission.FileFormat

            Dim LgEnr As Integer

            ' FileFormat is split on dots. A token containing cfonb, tcb, nbpn or frfcv must
            ' continue with a numeric suffix giving the record length: "cfonb160" gives 160, and a
            ' missing suffix throws. Tokens containing fcb, brs2240, brs7240 or 240 give 240. A
            ' later token overrides an earlier one.
            Dim ListeTokens As String() = Split(StrTypeFichier, ".")

            For Each strToken As String In ListeTokens
                If InStr(strToken.ToLower, "cfonb", CompareMethod.Binary) Then
                    If Right(strToken, strToken.Length - "cfonb".Length) <> "" And IsNumeric(Right(strToken, strToken.Length - "cfonb".Length)) Then
                        LgEnr = CInt(Right(strToken, strToken.Length - "cfonb".Length))
                    Else
                        Throw New Exception("Decoupage CFONB mais taille enreg non renseignée")
                    End If
                ElseIf InStr(strToken.ToLower, "tcb", CompareMethod.Binary) Then
                    If Right(strToken, strToken.Length - "tcb".Length) <> "" And IsNumeric(Right(strToken, strToken.Length - "tcb".Length)) Then
                        LgEnr = CInt(Right(strToken, strToken.Length - "tcb".Length))
                    Else
                        Throw New Exception("Decoupage tcb mais taille enreg non renseignée")
                    End If
                ElseIf InStr(strToken.ToLower, "nbpn", CompareMethod.Binary) Then
                    If Right(strToken, strToken.Length - "nbpn".Length) <> "" And IsNumeric(Right(strToken, strToken.Length - "nbpn".Length)) Then
                        LgEnr = CInt(Right(strToken, strToken.Length - "nbpn".Length))
                    Else
                        Throw New Exception("Decoupage nbpn mais taille enreg non renseignée")
                    End If
                ElseIf InStr(strToken.ToLower, "frfcv", CompareMethod.Binary) Then
                    If Right(strToken, strToken.Length - "frfcv".Length) <> "" And IsNumeric(Right(strToken, strToken.Length - "frfcv".Length)) Then
                        LgEnr = CInt(Right(strToken, strToken.Length - "frfcv".Length))
                    Else
                        Throw New Exception("Decoupage frfcv mais taille enreg non renseignée")
                    End If
                ElseIf InStr(strToken.ToLower, "fcb", CompareMethod.Binary) Then
                    LgEnr = 240
                ElseIf InStr(strToken.ToLower, "brs2240", CompareMethod.Binary) Then
                    LgEnr = 240
                ElseIf InStr(strToken.ToLower, "brs7240", CompareMethod.Binary) Then
                    LgEnr = 240
                ElseIf InStr(strToken.ToLower, "240", CompareMethod.Binary) Then
                    LgEnr = 240
                End If
            Next

            Dim bytBuffer As Byte()
            ' The buffer holds LgEnr + 2 bytes (242 for 240), which is room for one record plus
            ' CRLF. A CR, LF or CRLF anywhere in it means the file is already line-delimited.
            ReDim bytBuffer(LgEnr + 1)
            Dim FichierBrut As New FileStream(MyCSLTeletransmission.NomFichier, FileMode.Open, FileAccess.Read)

            FichierBrut.Read(bytBuffer, 0, LgEnr + 2)

            FichierBrut.Close()

            If InStr(System.Text.Encoding.Default.GetString(bytBuffer), vbCrLf, CompareMethod.Binary) Then
                Return 0
            End If

            If InStr(System.Text.Encoding.Default.GetString(bytBuffer), vbLf, CompareMethod.Binary) Then
                Return 0
            End If

            If InStr(System.Text.Encoding.Default.GetString(bytBuffer), vbCr, CompareMethod.Binary) Then
                Return 0
            End If

            ' The record count is the file length divided by LgEnr and truncated. A 1000-byte file
            ' with 240-byte records gives 4 records, and the last 40 bytes are not copied.
            Dim NbRec_Max As Long = CLng(Int(New FileInfo(MyCSLTeletransmission.NomFichier).Length / LgEnr))
            Dim f As New FileStream(MyCSLTeletransmission.NomFichier, FileMode.Open, FileAccess.Read)
            f.Seek(0, SeekOrigin.Begin)

            ' The output goes to the same folder, with "_1" added before the extension.
            Dim StrNomFichierSortie As String = Path.Combine(Path.GetDirectoryName(MyCSLTeletransmission.NomFichier), Path.GetFileNameWithoutExtension(MyCSLTeletransmission.NomFichier) & "_" & 1 & Path.GetExtension(MyCSLTeletransmission.NomFichier))
            Dim Sortie As New FileStream(StrNomFichierSortie, FileMode.Create)
            For j As Integer = 0 To NbRec_Max - 1
                Dim Cbuffer(LgEnr - 1) As Byte
                f.Read(Cbuffer, 0, LgEnr)
                ' Each record is written as received, followed by a line break.
                Sortie.Write(Cbuffer, 0, LgEnr) : Sortie.Write({13, 10}, 0, 2)
            Next
            Sortie.Close()
            f.Close()

            ' The original file is deleted, and the rebuilt file takes its name, so later steps
            ' read the split version under the original path.
            If File.Exists(MyCSLTeletransmission.NomFichier) = True Then
                File.Delete(MyCSLTeletransmission.NomFichier)
                File.Move(StrNomFichierSortie, MyCSLTeletransmission.NomFichier)
            End If

        Catch ex As Exception
            ' Errors are only logged, and 0 is returned as on success, so callers cannot detect a
            ' failed split from the return value.
            Ecrit_Log_Exception("Controle et découpage : " & ex.Message)
            Return 0
        End Try

    End Function

End Module
