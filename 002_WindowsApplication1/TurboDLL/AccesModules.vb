Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography

Namespace Global.TurboDLL

    ''' <summary>
    ''' Modules de la suite et droits d'accès : les bits de licence sont ceux que le programme pose
    ''' à l'initialisation (ControleHabilitation), les réglages viennent du BPEuro.ini.
    ''' </summary>
    Public Module AccesModules

        ''' <summary>Les modules de la suite, tels que le programme les décrit (Acces_Donnees.ListeModule).</summary>
        Friend ReadOnly Property ListeModule As Global.WindowsApplication1.Acces_Donnees.clsListeModule
            Get
                ' The program's shared module list is read again on every access, so nothing is
                ' cached in this module.
                Return Global.WindowsApplication1.Acces_Donnees.ListeModule
            End Get
        End Property

        Public Class AccesModule
            ''' <summary>Modules ouverts par le numéro de série.</summary>
            Public Class NumeroSerie
                ''' <summary>
                ''' Both licence flags start as False. Until the program sets them, IsSuiteActive
                ''' and Parapheur_fct_Parapheur_Active answer False whatever the INI settings say.
                ''' </summary>
                Public Shared Parapheur As Boolean = False
                Public Shared Smartphone As Boolean = False
            End Class
        End Class

        ''' <summary>
        ''' Every BPEuro.ini setting read in this file goes through this helper, and strDefaut is
        ''' passed to LireINI unchanged.
        ''' </summary>
        Friend Function ReglageBPEuro(ByVal strSection As String, ByVal strCle As String, ByVal strDefaut As String) As String
            Return GestionDesFichiersIni.BPEuroIni().LireINI(strSection, strCle, strDefaut)
        End Function

    End Module

    ''' <summary>Suite de validation et d'envoi automatique (TSS), sur la base de la suite (SE_SOCW).</summary>
    Public Module TSS

        Public gblnFullLogDebug As Boolean = False

        ''' <summary>Un signataire du flux, lu dans son fichier .sig.</summary>
        Public Class SignatureTss
            Public UserID As String
        End Class

        ''' <summary>La suite est ouverte par la licence (Smartphone) et activée dans le BPEuro.ini ([TSS] Active).</summary>
        Public Function IsSuiteActive() As Boolean
            ' AndAlso means the INI file is not read at all when the Smartphone licence bit is
            ' off, so the [TSS] Active setting has no effect without that licence.
            Return AccesModule.NumeroSerie.Smartphone AndAlso General.TransformeCBool(ReglageBPEuro("TSS", "Active", "False"))
        End Function

        ''' <summary>Empreinte SHA-256 du fichier à valider ; strUID la donne en Base64.</summary>
        Public Function CalculHashFichierAValider(ByVal strCheminFichier As String, Optional ByRef blnHasB64 As Boolean = False,
                                                  Optional ByRef strEncryptedHash As String = Nothing, Optional ByRef strUID As String = Nothing,
                                                  Optional ByRef tabHashFichier As Byte() = Nothing) As Byte()
            ' The whole file is read into memory and hashed in one call, after CheminReel resolves
            ' the path. The result is 32 bytes, which become a 44-character Base64 string.
            Using objAlgorithme As SHA256 = SHA256.Create()
                tabHashFichier = objAlgorithme.ComputeHash(File.ReadAllBytes(GestionDesFichiersIni.CheminReel(strCheminFichier)))
            End Using
            ' blnHasB64 and strEncryptedHash are always reset to False and Nothing. Only strUID
            ' and tabHashFichier carry data, and strUID is the same Base64 text that LigneTss and
            ' InsertionInformationEnvoiFlux use as the SYNC_FILE_TSS key.
            blnHasB64 = False
            strEncryptedHash = Nothing
            strUID = Convert.ToBase64String(tabHashFichier)
            Return tabHashFichier
        End Function

        ''' <summary>Signatures portées par le fichier .sig du flux (liste vide sans .sig).</summary>
        Public Function SigToListOfTSSSignature(ByVal strCheminFichier As String) As List(Of SignatureTss)
            Dim lstSignatures As New List(Of SignatureTss)
            ' Errors from reading, decrypting or deserialising the .sig reach the caller here.
            ' GetNbSignatairesAyantSigneLeFlux catches the same errors and counts 0 instead.
            Dim objSignatures As Global.WindowsApplication1.UserSignatureData = ParapheurValideur.LireSignatures(strCheminFichier)
            If objSignatures Is Nothing Then Return lstSignatures
            For Each objSignature As Global.WindowsApplication1.OrderSignatureData In objSignatures.OrderSignatureDataCollection
                ' Only the UserID of each signature is kept, in the order of the decrypted
                ' collection.
                lstSignatures.Add(New SignatureTss With {.UserID = objSignature.UserID})
            Next
            Return lstSignatures
        End Function

        ''' <summary>
        ''' Note dans SYNC_FILE_TSS l'envoi (ou la signature, sans date) du flux d'empreinte
        ''' strHashB64 : date d'envoi, date de l'action et auteur (le profil, sinon les signataires).
        ''' </summary>
        Public Sub InsertionInformationEnvoiFlux(ByVal strHashB64 As String, ByVal strProfil As String, ByVal dteEnvoi As Date, ByVal lstSignatures As List(Of SignatureTss))
            ' The base code comes from the TSS module description. BaseDeDonnees then decides,
            ' through glstBddSql, whether this goes to Access or to SQL Server.
            Dim strBase As String = AccesModules.ListeModule.ModuleTSS.BDD()
            Dim strActeur As String = strProfil
            ' A non-empty profile wins. Otherwise the signer IDs are joined, e.g. "U1, U2". With
            ' an empty profile and no list, strActeur stays as passed: "" or Nothing.
            If String.IsNullOrEmpty(strActeur) AndAlso lstSignatures IsNot Nothing Then strActeur = String.Join(", ", lstSignatures.Select(Function(s) s.UserID))
            Dim lstHash As New List(Of SqlParameter) From {New SqlParameter("@HASH_B64", strHashB64)}
            ' This is a two-step upsert. A bare row keyed by the hash is inserted only when the
            ' SELECT finds none, so the UPDATE below always has a row to touch. A failing SELECT
            ' also returns Nothing, so a query error leads to an INSERT attempt as well.
            If BaseDeDonnees.RecupererDonneesDataRow("SELECT HASH_B64 FROM SYNC_FILE_TSS WHERE HASH_B64 = @HASH_B64", strBase, Nothing, False, -1, lstHash, Nothing) Is Nothing Then
                BaseDeDonnees.ExecuterRequete("INSERT INTO SYNC_FILE_TSS (HASH_B64) VALUES (@HASH_B64)", strBase, False, Nothing, True, -1,
                                              New List(Of SqlParameter) From {New SqlParameter("@HASH_B64", strHashB64)})
            End If
            ' DATE_ACTION is local time from Now. A Nothing actor is sent as DB NULL, while an
            ' empty string is stored as empty text.
            Dim lstParametres As New List(Of SqlParameter) From {New SqlParameter("@DATE_ACTION", Now), New SqlParameter("@ACTEUR", If(CObj(strActeur), DBNull.Value))}
            Dim strRequete As String = "UPDATE SYNC_FILE_TSS SET DATE_ACTION = @DATE_ACTION, ACTEUR = @ACTEUR"
            ' Date.MinValue, the value of an unset Date, marks a signature without sending. In
            ' that case DATE_DERNIER_ENVOI keeps its stored value and only the action date and
            ' actor change.
            If dteEnvoi <> Date.MinValue Then
                strRequete &= ", DATE_DERNIER_ENVOI = @DATE_DERNIER_ENVOI"
                lstParametres.Add(New SqlParameter("@DATE_DERNIER_ENVOI", dteEnvoi))
            End If
            ' @HASH_B64 is added last because it is the last placeholder in the text. For Access
            ' bases the OleDb provider binds by position, so the list order must follow the
            ' placeholder order.
            lstParametres.Add(New SqlParameter("@HASH_B64", strHashB64))
            BaseDeDonnees.ExecuterRequete(strRequete & " WHERE HASH_B64 = @HASH_B64", strBase, False, Nothing, True, -1, lstParametres)
        End Sub

    End Module

    ''' <summary>Suivi des flux envoyés, tracé dans le journal des actions.</summary>
    Public Module SuiviFlux

        Public Sub AjoutSuiviFlux(ByVal strCheminFichier As String, ByVal strOrderId As String, ByVal strFileFormat As String, ByVal strHostId As String,
                                  ByVal strProfil As String, ByVal lstSignatures As List(Of TSS.SignatureTss), ByVal blnDepuisTSS As Boolean)
            ' A Nothing list gives empty signer text. Otherwise the IDs are joined with ", ".
            Dim strSignataires As String = If(lstSignatures Is Nothing, "", String.Join(", ", lstSignatures.Select(Function(s) s.UserID)))
            ' blnDepuisTSS only adds " (TSS)" to the label. The detail text reads, for example,
            ' "OrderId 42, format XML, HostID H1, signataires : A, B".
            GestionLogs.GestionLog.InsertLog("Teletransmission", GestionLogs.CodeActionLog.LogTeletransmissionEnvoi, GestionLogs.TypeElementLog.LogTeletransmissionFichier,
                                             strCheminFichier, True, "Suivi du flux" & If(blnDepuisTSS, " (TSS)", ""), True, strOrderId, strProfil,
                                             "OrderId " & strOrderId & ", format " & strFileFormat & ", HostID " & strHostId & ", signataires : " & strSignataires,
                                             False, Nothing, Nothing)
        End Sub

    End Module

    ''' <summary>Parapheur : signatures et validation des flux avant envoi (réglages [PARAPHEUR] du BPEuro.ini).</summary>
    Public Module ParapheurValideur

        ''' <summary>
        ''' FluxValide returns SansValidation only when the TSS suite is off. With the suite on, it
        ''' returns Valide or EnAttente.
        ''' </summary>
        Public Enum EtatValidationFlux
            SansValidation = 0
            EnAttente = 1
            Valide = 2
        End Enum

        ''' <summary>Le valideur d'un flux ne peut pas le signer ([PARAPHEUR] SEPARATION_ROLES).</summary>
        Public ReadOnly Property IsSeparationRoleValideurSignataire As Boolean
            Get
                Return General.TransformeCBool(ReglageBPEuro("PARAPHEUR", "SEPARATION_ROLES", "False"))
            End Get
        End Property

        ''' <summary>Le parapheur est ouvert par la licence.</summary>
        Public Function Parapheur_fct_Parapheur_Active() As Boolean
            Return AccesModule.NumeroSerie.Parapheur
        End Function

        ''' <summary>Envoi en mode T : 0 n'envoie que les flux entièrement signés ([PARAPHEUR] ENVOI_MODE_T).</summary>
        Public Function Parapheur_fct_RecupParametrageEnvoiModeT() As Integer
            Return General.TransformeCInt(ReglageBPEuro("PARAPHEUR", "ENVOI_MODE_T", "0"), 0)
        End Function

        ''' <summary>Le fichier .sig du flux, déchiffré comme le programme l'écrit, ou Nothing.</summary>
        Friend Function LireSignatures(ByVal strCheminFichier As String) As Global.WindowsApplication1.UserSignatureData
            ' The signature file sits beside the flow with ".sig" appended, e.g. "remise.xml"
            ' gives "remise.xml.sig". When it is missing, the result is Nothing, which callers
            ' count as zero signatures.
            Dim strSig As String = GestionDesFichiersIni.CheminReel(strCheminFichier & ".sig")
            If Not File.Exists(strSig) Then Return Nothing
            ' The file is read whole, decrypted with TripleDesDecrypt, then deserialised as
            ' UserSignatureData. A decryption or XML failure throws to the caller.
            Return DirectCast(Global.WindowsApplication1.Classes_Teletransmission_EBICS.DeserializeXMLToObject(
                Global.WindowsApplication1.Communication.TripleDesDecrypt(File.ReadAllBytes(strSig)), GetType(Global.WindowsApplication1.UserSignatureData)),
                Global.WindowsApplication1.UserSignatureData)
        End Function

        Public Class ClassParapheurValideur

            Private ReadOnly strFichier As String
            ''' <summary>
            ''' Set by the constructor or built lazily by Contenu_Fichier, then reused for the life
            ''' of the instance.
            ''' </summary>
            Private objContenu As CLSContenuFichier
            ''' <summary>
            ''' Cache of the SYNC_FILE_TSS row. blnLigneTssLue tells "not read yet" apart from
            ''' "read, no row" (Nothing), so a missing row is not queried again.
            ''' </summary>
            Private objLigneTss As DataRow
            Private blnLigneTssLue As Boolean

            ''' <summary>
            ''' Passing content that is already parsed avoids parsing the file again. Without it,
            ''' parsing waits until Contenu_Fichier is first read.
            ''' </summary>
            Public Sub New(ByVal strCheminFichier As String, Optional ByVal objContenuFichier As CLSContenuFichier = Nothing)
                strFichier = strCheminFichier
                objContenu = objContenuFichier
            End Sub

            Public ReadOnly Property Contenu_Fichier As CLSContenuFichier
                Get
                    ' The file is parsed at most once per instance; FluxSigne and other later
                    ' reads share this object.
                    If objContenu Is Nothing Then objContenu = New CLSContenuFichier(strFichier, False, True, False)
                    Return objContenu
                End Get
            End Property

            ''' <summary>Nombre de signatures du fichier .sig.</summary>
            Public ReadOnly Property GetNbSignatairesAyantSigneLeFlux As Integer
                Get
                    ' Any failure reading the .sig is logged and counted as 0 signatures, so
                    ' VerifNbSignatures and FluxSigne answer False instead of throwing.
                    Try
                        Dim objSignatures As Global.WindowsApplication1.UserSignatureData = LireSignatures(strFichier)
                        Return If(objSignatures Is Nothing, 0, objSignatures.OrderSignatureDataCollection.Count)
                    Catch ex As Exception
                        GestionLogs.Ecrit_Log_Exception("Lecture des signatures de " & strFichier & " : " & ex.Message)
                        Return 0
                    End Try
                End Get
            End Property

            ''' <summary>Le flux porte au moins intNbMinimum signatures (sinon [PARAPHEUR] NB_SIGNATURES, 1 par défaut).</summary>
            Public Function VerifNbSignatures(Optional ByVal intNbMinimum As Integer = 0, Optional ByVal objTransaction As Object = Nothing) As Boolean
                ' A non-positive argument takes the INI minimum, floored at 1, so a setting of "0"
                ' or "-3" still needs one signature. Example: NB_SIGNATURES=2 and one signature in
                ' the file gives 1 >= 2, so False.
                If intNbMinimum <= 0 Then intNbMinimum = Math.Max(1, General.TransformeCInt(ReglageBPEuro("PARAPHEUR", "NB_SIGNATURES", "1"), 1))
                Return GetNbSignatairesAyantSigneLeFlux >= intNbMinimum
            End Function

            ''' <summary>
            ''' Le flux porte toutes ses signatures : VerifNbSignatures et, au-delà de la limite simple signature
            ''' (SIGN_PROFIL) de son signataire, la signature d'un second signataire.
            ''' </summary>
            Public ReadOnly Property FluxSigne As Boolean
                Get
                    ' Passing this check means at least one signature was read, so LireSignatures
                    ' below returns an object. The .sig file is read and decrypted a second time.
                    If Not VerifNbSignatures() Then Return False
                    ' Signers are counted by distinct X509 subject name, so two signatures under
                    ' the same certificate subject count as one signer.
                    Dim lstSignataires As List(Of String) = LireSignatures(strFichier).OrderSignatureDataCollection.Cast(Of Global.WindowsApplication1.OrderSignatureData)().Select(Function(s) s.X509Data.X509SubjectName).Distinct().ToList()
                    ' Two or more distinct subjects meet the two-signer rule at once, without
                    ' looking at the amount.
                    If lstSignataires.Count > 1 Then Return True
                    ' With a single signer, its certificate subject name is looked up as PROFIL_SE
                    ' among profiles with DROITS_S = 1.
                    Dim objLigne As DataRow = BaseDeDonnees.RecupererDonneesDataRow("SELECT MONTANT_SIMPLE_SIGNATURE FROM SIGN_PROFIL WHERE PROFIL_SE = @PROFIL_SE AND DROITS_S = 1", AccesModules.ListeModule.ModuleTransmission.BDD(),
                                                                                  Nothing, False, -1, New List(Of SqlParameter) From {New SqlParameter("@PROFIL_SE", lstSignataires(0))})
                    ' With no matching profile row, the flow counts as fully signed. Otherwise the
                    ' total must not exceed the single-signature limit: a limit of 10000 and a
                    ' total of 12500 give False, so a second signer is needed.
                    Return objLigne Is Nothing OrElse Contenu_Fichier.Montant_Global.Value <= CDec(objLigne(0))
                End Get
            End Property

            ''' <summary>Premier service de signature paramétré (SIGN_SERVICE), -1 s'il n'y en a pas.</summary>
            Public ReadOnly Property IDServiceSignature As Integer
                Get
                    ' The Nothing branch covers a query error. On an empty table, MIN still
                    ' returns one row whose value is NULL, and that value goes to TransformeCInt
                    ' with -1 as fallback.
                    Dim objLigne As DataRow = BaseDeDonnees.RecupererDonneesDataRow("SELECT MIN(ID_SERVICE) FROM SIGN_SERVICE", AccesModules.ListeModule.ModuleTransmission.BDD(), Nothing, False)
                    Return If(objLigne Is Nothing, -1, General.TransformeCInt(objLigne(0), -1))
                End Get
            End Property

            ''' <summary>"-1" quand aucune validation ne s'applique (suite TSS inactive).</summary>
            Public ReadOnly Property IDServiceValidation As String
                Get
                    ' The result is text so that "-1" can mean "no validation". With the suite
                    ' active, the first service id is returned, which can itself be "-1".
                    Return If(TSS.IsSuiteActive(), IDServiceSignature.ToString(), "-1")
                End Get
            End Property

            Private Function LigneTss() As DataRow
                If Not blnLigneTssLue Then
                    ' The row is keyed on the SHA-256 of the file's current content. Any change to
                    ' the file after validation looks up a different hash.
                    Dim strHash As String = Convert.ToBase64String(TSS.CalculHashFichierAValider(strFichier))
                    objLigneTss = BaseDeDonnees.RecupererDonneesDataRow("SELECT ETAT, ACTEUR FROM SYNC_FILE_TSS WHERE HASH_B64 = @HASH_B64", AccesModules.ListeModule.ModuleTSS.BDD(),
                                                                        Nothing, False, -1, New List(Of SqlParameter) From {New SqlParameter("@HASH_B64", strHash)})
                    ' The flag is set even when the query found nothing or failed, so the answer
                    ' is fixed for the life of the instance. A later state change needs a new
                    ' instance to be seen.
                    blnLigneTssLue = True
                End If
                Return objLigneTss
            End Function

            ''' <summary>Sans suite TSS, pas de validation ; sinon validé quand SYNC_FILE_TSS le marque ACCEPTED.</summary>
            Public ReadOnly Property FluxValide As EtatValidationFlux
                Get
                    If Not TSS.IsSuiteActive() Then Return EtatValidationFlux.SansValidation
                    Dim objLigne As DataRow = LigneTss()
                    ' ETAT is compared to ACCEPTED without regard to case. Any other value, a
                    ' null, or a missing row leaves the flow EnAttente.
                    If objLigne IsNot Nothing AndAlso General.TransformeCStr(objLigne("ETAT"), True, True).ToUpperInvariant() = "ACCEPTED" Then Return EtatValidationFlux.Valide
                    Return EtatValidationFlux.EnAttente
                End Get
            End Property

            ''' <summary>Profil qui a validé le flux (ACTEUR sans la mention de l'application).</summary>
            Public ReadOnly Property Valideur As String
                Get
                    ' Without the TSS suite, no lookup is made and the validator is "".
                    Dim objLigne As DataRow = If(TSS.IsSuiteActive(), LigneTss(), Nothing)
                    If objLigne Is Nothing Then Return ""
                    Dim strActeur As String = General.TransformeCStr(objLigne("ACTEUR"), True, True)
                    ' The text after the last " (" is removed: "PROFIL1 (App)" gives "PROFIL1". A
                    ' value starting with " (" gives index 0 and is returned whole.
                    Dim intParenthese As Integer = strActeur.LastIndexOf(" (")
                    Return If(intParenthese > 0, strActeur.Substring(0, intParenthese), strActeur)
                End Get
            End Property

            ''' <summary>Le profil en cours peut valider : suite TSS active et profil inscrit au parapheur (SIGN_PROFIL).</summary>
            Public Function IsProfilAutoriseValidation(ByVal objTransaction As Object) As Boolean
                ' Unlike FluxSigne, there is no DROITS_S filter: any SIGN_PROFIL row for the
                ' current profile name grants validation. objTransaction is passed through to the
                ' query.
                If Not TSS.IsSuiteActive() Then Return False
                Return BaseDeDonnees.RecupererDonneesDataRow("SELECT PROFIL_SE FROM SIGN_PROFIL WHERE PROFIL_SE = @PROFIL_SE", AccesModules.ListeModule.ModuleTransmission.BDD(),
                                                             objTransaction, False, -1, New List(Of SqlParameter) From {New SqlParameter("@PROFIL_SE", General.gstrNomUtilisateurProfilEnCours)}) IsNot Nothing
            End Function

        End Class

    End Module

    ''' <summary>Page d'accueil : droits du profil et contrôle pays / montant des flux.</summary>
    Public Module Acceuil

        ''' <summary>Droits d'accès du profil en cours (AUTORISATIONS de Config.XML) : opérations, transmission, scénarios.</summary>
        Public Sub recupAccueilXml(ByRef blnDroitsOperations As Boolean, ByRef blnDroitsTransmission As Boolean, ByRef blnDroitsScenarios As Boolean)
            Try
                ' Any load or parse error is logged, and the ByRef flags keep the values the
                ' caller passed in.
                Dim objConfig As XDocument = XDocument.Load(GestionDesFichiersIni.CheminReel(GestionFichierXML.ConfigXMLSe.FichierConfig))
                ' Elements are matched by LocalName, so XML namespaces do not matter. The first
                ' PROFILS whose NOM equals the current profile name exactly (case-sensitive) is
                ' used.
                For Each objProfil As XElement In objConfig.Descendants().Where(Function(e) e.Name.LocalName = "PROFILS")
                    If objProfil.Elements().Any(Function(e) e.Name.LocalName = "NOM" AndAlso e.Value = General.gstrNomUtilisateurProfilEnCours) Then
                        Dim objDroits As XElement = objProfil.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "AUTORISATIONS")
                        ' A matching profile without AUTORISATIONS stops the search and leaves the
                        ' caller's flags unchanged.
                        If objDroits Is Nothing Then Exit For
                        ' The helper reads the first child with the given name. A missing element
                        ' passes Nothing to TransformeCBool.
                        Dim fctDroit = Function(strNom As String) General.TransformeCBool(objDroits.Elements().Where(Function(e) e.Name.LocalName = strNom).Select(Function(e) e.Value).FirstOrDefault())
                        ' All three rights take the value of ACCES_TRANS.
                        blnDroitsTransmission = fctDroit("ACCES_TRANS")
                        blnDroitsOperations = blnDroitsTransmission
                        blnDroitsScenarios = blnDroitsTransmission
                        Exit For
                    End If
                Next
            Catch ex As Exception
                GestionLogs.Ecrit_Log_Exception("recupAccueilXml : " & ex.Message)
            End Try
        End Sub

        ''' <summary>[CONTROLE_PAYS_MONTANT] ACTIF du BPEuro.ini.</summary>
        Public Function isControlePaysMontantActive() As Boolean
            Return General.TransformeCBool(ReglageBPEuro("CONTROLE_PAYS_MONTANT", "ACTIF", "False"))
        End Function

        ''' <summary>
        ''' Le flux ne dépasse pas [CONTROLE_PAYS_MONTANT] MONTANT_MAXIMUM et ses comptes
        ''' destinataires (IBAN) sont dans PAYS_AUTORISES ("FR;DE;..."), quand ces clés sont posées.
        ''' </summary>
        Public Function isFichierAutorise(ByVal objContenu As CLSContenuFichier, ByRef strMessage As String) As Boolean
            ' With no content, the file is allowed and strMessage is left untouched.
            If objContenu Is Nothing Then Return True
            Dim decMaximum As Decimal
            ' The maximum is parsed with the invariant culture, so "10000.50" uses a point as
            ' decimal separator. An empty or unreadable value skips the amount check. The test is
            ' strict: an amount equal to the maximum passes.
            If Decimal.TryParse(ReglageBPEuro("CONTROLE_PAYS_MONTANT", "MONTANT_MAXIMUM", ""), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, decMaximum) _
               AndAlso objContenu.Montant_Global.Value > decMaximum Then
                strMessage = General.Traduire("Le montant du fichier dépasse le montant maximum autorisé") & " (" & decMaximum.ToString() & ")"
                Return False
            End If
            ' Upper-casing lets "fr;de" match the upper-cased account prefixes. An empty list
            ' skips the country check entirely.
            Dim strPays As String = ReglageBPEuro("CONTROLE_PAYS_MONTANT", "PAYS_AUTORISES", "").ToUpperInvariant()
            If strPays <> "" Then
                ' Both ";" and "," separate entries, and empty entries are dropped: "FR;;DE,"
                ' gives FR and DE.
                Dim lstPays As String() = strPays.Split({";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                For Each objRemise As Remise In objContenu.RemiseCollection
                    For Each objOperation As OperationRemise In objRemise.Operations
                        Dim strCompte As String = If(objOperation.Compte_Destinataire Is Nothing, "", objOperation.Compte_Destinataire.Numero_Compte)
                        ' Only accounts longer than two characters that start with a letter are
                        ' checked; others pass. The first refused prefix, e.g. "ES" with list
                        ' "FR;DE", stops the scan and is reported.
                        If strCompte.Length > 2 AndAlso Char.IsLetter(strCompte(0)) AndAlso Not lstPays.Contains(strCompte.Substring(0, 2).ToUpperInvariant()) Then
                            strMessage = General.Traduire("Pays destinataire non autorisé") & " : " & strCompte.Substring(0, 2)
                            Return False
                        End If
                    Next
                Next
            End If
            Return True
        End Function

    End Module

    ''' <summary>Relevés : intégration en prévisionnel des remises envoyées ([RELEVE] du BPEuro.ini).</summary>
    Public Module Releve

        Public Function IsIntegrationPrevAutoActivee() As Boolean
            Return General.TransformeCBool(ReglageBPEuro("RELEVE", "INTEGRATION_PREV_AUTO", "False"))
        End Function

        Public Function IsIntegrationPrevSemiAutoActivee() As Boolean
            Return General.TransformeCBool(ReglageBPEuro("RELEVE", "INTEGRATION_PREV_SEMI_AUTO", "False"))
        End Function

    End Module

    Public Module Transmission

        ''' <summary>Un fichier SEPAmail est un XML de l'espace de noms SEPAmail.</summary>
        Public Function IsSEPAMAIL(ByVal strCheminFichier As String) As Boolean
            ' At most 4096 characters are read. The file counts as SEPAmail when, after leading
            ' whitespace, it starts with "<" and "sepamail" appears anywhere in that head, in any
            ' case. An empty file or any I/O error gives False.
            Try
                Using objLecteur As New StreamReader(GestionDesFichiersIni.CheminReel(strCheminFichier))
                    Dim tabDebut(4095) As Char
                    Dim strDebut As String = New String(tabDebut, 0, objLecteur.Read(tabDebut, 0, tabDebut.Length))
                    Return strDebut.TrimStart().StartsWith("<") AndAlso strDebut.IndexOf("sepamail", StringComparison.OrdinalIgnoreCase) >= 0
                End Using
            Catch
                Return False
            End Try
        End Function

    End Module

    Public Module Alerte1

        ''' <summary>Alerte numérotée : écrite au journal, et affichée hors mode automatique.</summary>
        Public Sub AlerteAfficherMessage(ByVal intCode As Integer, ByVal strMessage As String, ByVal strTitre As String, ByVal strDetail As String)
            ' The alert is logged even in automatic mode. A non-empty detail is appended after " -
            ' ".
            GestionLogs.Ecrit_Log_Exception("Alerte " & intCode & " : " & strMessage & If(String.IsNullOrEmpty(strDetail), "", " - " & strDetail))
            If Not Global.WindowsApplication1.General.GMode_automatique Then
                ' The title falls back to "Alerte " and the code, e.g. "Alerte 12".
                MessageBox.Show(strMessage & If(String.IsNullOrEmpty(strDetail), "", vbCrLf & strDetail), If(String.IsNullOrEmpty(strTitre), "Alerte " & intCode, strTitre))
            End If
        End Sub

    End Module

End Namespace
