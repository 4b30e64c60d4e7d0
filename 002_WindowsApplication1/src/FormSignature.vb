' Shows a signing dialog for one payment file and writes the collected signatures to an encrypted
' .sig file next to it. The two-argument constructor runs a chain of database and validator
' checks: profile rights, amount limits, service mode and certificate setup. Any failing check
' writes a message and disables BtnOK. BtnOK_Click may validate the flow, then calls Sign_File,
' then logs, registers the signatures and offers or queues sending. Sign_File merges earlier
' signatures, starts BgwSign to compute the new one and pumps UI messages until the worker sets
' gblnSignatureTermine; the worker reports back through Global_CLSTeletransmissionEBICS,
' ProgressChanged and the ShowModal helpers.
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.IO
Imports System.Xml.Serialization
Imports DevExpress.XtraEditors

Public Class FormSignature
    Public myProfil As String = ""
    ''' <summary>
    ''' Base64 text of the signing certificate read from CERT_SIGN_X509. It is decoded with
    ''' FromBase64 both to display the certificate and to embed it in the new signature entry.
    ''' </summary>
    Public Cert_Sign_X509 As String
    Public myCLSEBICS As CLSEBICS
    Public blnMemoPassword As Boolean = False
    Public myPartnerId As String = ""
    Public myUserID As String = ""
    Public myConfig_Cert_Sign As String = ""
    Public myNom_Fichier As String = ""
    ''' <summary>
    ''' Set by the constructor when the profile appears in SIGN_SUPER_SIGNATAIRE for the file's
    ''' service. It skips the mode-specific membership check and makes Sign_File discard every
    ''' signature already stored for the file.
    ''' </summary>
    Public blnSuperSignataire As Boolean = False
    ''' <summary>
    ''' Profile row id chosen in CmbConfigurationsMultiples. When it is not empty, BtnOK_Click
    ''' reloads the partner, user and certificate settings from that row before signing.
    ''' </summary>
    Public gstrID_Profil As String = ""
    ''' <summary>
    ''' Cleared by Sign_File before starting BgwSign and set by BgwSign_DoWork as its last step,
    ''' both after a returned code and after a caught exception. The UI thread polls it to leave its
    ''' wait loop.
    ''' </summary>
    Public gblnSignatureTermine As Boolean = False
    Public MyCLSZaldaLix As ClsZALDALIX
    ''' <summary>
    ''' SHA-1 of the file as Base64 text, computed at the start of Sign_File. It is matched against
    ''' the Base64 of each stored X509SKI and written back into the new entry's X509SKI, which ties
    ''' a signature to the exact file content.
    ''' </summary>
    Public HashFichier As String
    ''' <summary>
    ''' Validator state for the file, built in the two-argument constructor and reused by
    ''' BtnOK_Click. Each early exit of that constructor before the assignment also disables BtnOK.
    ''' </summary>
    Private MyClassParapheur As TurboDLL.ParapheurValideur.ClassParapheurValideur = Nothing
    Public MyFormPassword As FormPasswordEBICS
    ''' <summary>
    ''' True while a dialog requested from another thread through ShowModalDialog or
    ''' ShowModalMsgBoxDialog is queued or open on the UI thread; cleared once it closes.
    ''' BgwSign_ProgressChanged also clears it after the password form.
    ''' </summary>
    Public gBlnAttenteForm As Boolean = False

    ''' <summary>
    ''' Designer-only constructor: no profile, file or certificate checks run, so all fields keep
    ''' their defaults and MyClassParapheur stays Nothing.
    ''' </summary>
    Public Sub New()

        ' Cet appel est requis par le concepteur de formulaires.
        Me.InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Icon = General.IconeSuiteEntreprise
    End Sub
    ''' <summary>
    ''' Runs the eligibility checks in a fixed order; the first one that fails writes its reason to
    ''' LblMessage, disables BtnOK and stops. Later checks need data from earlier ones: first the
    ''' file info, then the service id, then the mode. When all pass, it fills the partner, user and
    ''' certificate fields used by Sign_File. If several server configurations match, it instead
    ''' shows the combo so the user picks one.
    ''' </summary>
    Public Sub New(ByVal Nom_Fichier As String, ByVal Profil As String)
        blnSuperSignataire = False

        ' Cet appel est requis par le concepteur de formulaires.
        Me.InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Icon = General.IconeSuiteEntreprise

        LblMessage.Text = ""
        LblDateCertificat.Visible = False

        myNom_Fichier = Nom_Fichier
        myProfil = Profil

        ' Only SIGN_PROFIL rows with DROITS_S = 1 count. No row means the profile may not sign at
        ' all, and the file is not even parsed.
        Dim StrSign_Profil As String = "SELECT * FROM SIGN_PROFIL WHERE PROFIL_SE = '" & EchapperSql(myProfil) & "' AND DROITS_S = 1;"
        Dim DtbSign_Profil As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrSign_Profil, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
        If DtbSign_Profil.Rows.Count = 0 Then
            LblMessage.Text = "Votre profil utilisateur (" & myProfil & ") n'est pas habilité à signer des remises."
            BtnOK.Enabled = False

        Else

            Dim CLSInfoFichier As TurboDLL.CLSContenuFichier = TurboDLL.ContenuFichier.Extraction_Info_Fichier(Nom_Fichier, False, True, False)
            LblTypeFichier.Text = RetourneLibelleOperation(CLSInfoFichier.Type_Fichier)
            LblNomFichier.Text = System.IO.Path.GetFileName(Nom_Fichier)
            ' For MT101 files the account shown is the sender label with Numero_Emetteur on a
            ' second line; other types show Numero_Compte.
            If CLSInfoFichier.Type_Fichier = "MT101" Then
                LblCompte.Text = CLSInfoFichier.Compte_Emetteur.Libelle_Compte & vbNewLine & Format_Compte_Text(CLSInfoFichier.Compte_Emetteur.Numero_Emetteur)
            Else
                LblCompte.Text = Format_Compte_Text(CLSInfoFichier.Compte_Emetteur.Numero_Compte)
            End If
            LblMontantTotal.Text = Format_Montant_Text(CLSInfoFichier.Montant_Global, CLSInfoFichier.Type_Fichier)

            Dim DecSimple As Decimal
            Dim DecDouble As Decimal
            ' Both limits come from the first matching SIGN_PROFIL row; a NULL in either column
            ' would make CDec throw.
            DecSimple = CDec(DtbSign_Profil.Rows(0)("MONTANT_SIMPLE_SIGNATURE"))
            DecDouble = CDec(DtbSign_Profil.Rows(0)("MONTANT_DOUBLE_SIGNATURE"))
            If CLSInfoFichier.Type_Fichier <> "INCONNU" Then
                ' A file is refused only when its total exceeds both limits. With a simple limit
                ' of 10000 and a double limit of 50000, a total of 20000 passes and 60000 is
                ' refused. Files of type INCONNU skip both this test and isFichierAutorise.
                If CLSInfoFichier.Montant_Global.Value > DecSimple AndAlso CLSInfoFichier.Montant_Global.Value > DecDouble Then
                    LblMessage.Text = "Votre profil utilisateur (" & myProfil & ") n'est pas autorisé à signer des remises d'un montant total de " & CLSInfoFichier.Montant_Global.Value & "." & vbNewLine & vbNewLine & "(Limite simple signature : " & Format_Montant_Text(New TurboDLL.Montant_Devise With {.Value = DecSimple, .Currency = CLSInfoFichier.Montant_Global.Currency}, CLSInfoFichier.Type_Fichier) & ", limite double signature : " & Format_Montant_Text(New TurboDLL.Montant_Devise With {.Value = DecDouble, .Currency = CLSInfoFichier.Montant_Global.Currency}, CLSInfoFichier.Type_Fichier) & ")"
                    BtnOK.Enabled = False
                    Exit Sub
                Else
                    Dim StrMessage As String = ""
                    If Not TurboDLL.Acceuil.isFichierAutorise(CLSInfoFichier, StrMessage) Then
                        LblMessage.Text = StrMessage
                        BtnOK.Enabled = False
                        Exit Sub
                    End If
                End If
            End If

            Dim intIDService As Integer = 0
            Dim DtbSignSERVICE As DataTable = Nothing

            ' The validator is built from the file name alone. An IDServiceSignature of -1 means
            ' neither the account nor a default rule selects a signing service.
            MyClassParapheur = New TurboDLL.ParapheurValideur.ClassParapheurValideur(Nom_Fichier, Nothing)

            intIDService = MyClassParapheur.IDServiceSignature

            If intIDService = -1 Then
                LblMessage.Text = "Aucune règle n'a été paramétrée pour envoyer des opérations liées au compte N° " & CLSInfoFichier.Compte_Emetteur.Numero_Compte & " (compte non paramétré et aucune règle par défaut)." & vbNewLine & "Veuillez modifier le paramétrage du parapheur pour envoyer ce fichier."
                BtnOK.Enabled = False
                Exit Sub
            End If

            ' When the profile may validate, the flow is valid and validator and signer roles are
            ' not separated, BtnOK_Click tests these same three conditions before calling
            ' ValiderCeFlux.
            If MyClassParapheur.IsProfilAutoriseValidation(Nothing) AndAlso MyClassParapheur.FluxValide AndAlso Not TurboDLL.ParapheurValideur.IsSeparationRoleValideurSignataire Then
                BtnOK.Text = "Valider et Signer"
            End If

            'Si il s'agit d'une séparation de rôles, et que le valideur est le même que celui qui est connecté on interdit la signature
            If TurboDLL.ParapheurValideur.IsSeparationRoleValideurSignataire Then
                ' With role separation on, the profile recorded as validator may not also sign. It
                ' is compared with the logged-in General.GProfil, not with the Profil argument.
                If MyClassParapheur.Valideur = General.GProfil Then
                    LblMessage.Text = "Votre profil utilisateur (" & myProfil & ") a déjà validé ce fichier et la règle de séparation des rôles valideur/signataire est activée." & vbNewLine & "Par conséquent, vous ne pouvez pas signer ce fichier."
                    BtnOK.Enabled = False
                    Exit Sub
                End If
            End If


            Dim StrChampMode As String = ""
            Dim DtbSignPanier As DataTable = Nothing

            StrSign_Profil = "SELECT * FROM SIGN_SERVICE WHERE SIGN_SERVICE.ID_SERVICE = " & intIDService & ";"
            DtbSignSERVICE = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrSign_Profil, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
            ' Reads MODE from the first SIGN_SERVICE row for the service, so a row must exist for
            ' that id. The value selects the membership table checked below.
            StrChampMode = DtbSignSERVICE.Rows(0)("MODE")

            ' A super-signatory entry for this service overrides whatever mode SIGN_SERVICE gives.
            StrSign_Profil = "SELECT PROFIL_SE FROM SIGN_SUPER_SIGNATAIRE WHERE ID_SERVICE = " & intIDService & " AND PROFIL_SE = '" & EchapperSql(Profil) & "'"
            DtbSignSERVICE = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrSign_Profil, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, -1, Nothing, Nothing)

            If Not IsNothing(DtbSignSERVICE) AndAlso DtbSignSERVICE.Rows.Count > 0 Then
                StrChampMode = "SUPER_SIGNATAIRE"
                blnSuperSignataire = True
            End If

            ' PANIER and COLLEGE require a row for the profile in their table, and P2P accepts the
            ' profile in either of its two columns. SUPER_SIGNATAIRE, or any other mode, skips the
            ' membership check.
            Select Case StrChampMode
                Case "PANIER"
                    StrSign_Profil = "SELECT * FROM SIGN_PANIER WHERE SIGN_PANIER.ID_SERVICE = " & intIDService & " AND SIGN_PANIER.PROFIL_SE = '" & EchapperSql(Profil) & "';"
                    DtbSignPanier = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrSign_Profil, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    If DtbSignPanier.Rows.Count = 0 Then
                        LblMessage.Text = "Votre profil utilisateur (" & myProfil & ") n'est pas habilité à signer les remises de type " & CLSInfoFichier.Type_Fichier & " pour le compte N° " & CLSInfoFichier.Compte_Emetteur.Numero_Compte & "."
                        BtnOK.Enabled = False
                        Exit Sub
                    End If
                Case "COLLEGE"
                    StrSign_Profil = "SELECT * FROM SIGN_COLLEGE WHERE SIGN_COLLEGE.ID_SERVICE = " & intIDService & " AND SIGN_COLLEGE.PROFIL_SE = '" & EchapperSql(Profil) & "';"
                    DtbSignPanier = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrSign_Profil, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    If DtbSignPanier.Rows.Count = 0 Then
                        LblMessage.Text = "Votre profil utilisateur (" & myProfil & ") n'est pas habilité à signer les remises de type " & CLSInfoFichier.Type_Fichier & " pour le compte N° " & CLSInfoFichier.Compte_Emetteur.Numero_Compte & "."
                        BtnOK.Enabled = False
                        Exit Sub
                    End If
                Case "P2P"
                    StrSign_Profil = "SELECT * FROM SIGN_P2P WHERE SIGN_P2P.ID_SERVICE = " & intIDService & " AND (SIGN_P2P.PROFIL_SE_1 = '" & EchapperSql(Profil) & "' OR SIGN_P2P.PROFIL_SE_2 = '" & EchapperSql(Profil) & "');"
                    DtbSignPanier = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrSign_Profil, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    If DtbSignPanier.Rows.Count = 0 Then
                        LblMessage.Text = "Votre profil utilisateur (" & myProfil & ") n'est pas habilité à signer les remises de type " & CLSInfoFichier.Type_Fichier & " pour le compte N° " & CLSInfoFichier.Compte_Emetteur.Numero_Compte & "."
                        BtnOK.Enabled = False
                        Exit Sub
                    End If
                Case "SUPER_SIGNATAIRE"
            End Select

            Dim DtbServeurBanque As DataTable
            ' The bank code is detected from the file only when the type and account are known. An
            ' account of "-" or empty falls back to every server configured for the profile.
            If CLSInfoFichier.Type_Fichier <> "INCONNU" AndAlso CLSInfoFichier.Compte_Emetteur.Numero_Compte <> "-" AndAlso CLSInfoFichier.Compte_Emetteur.Numero_Compte <> "" Then
                StrSign_Profil = "SELECT * FROM SERV_EBICS_PROFIL, SERVEUR WHERE SERVEUR.CODE_BANQUE = '" & EchapperSql(Detection_Code_Banque_Remise(Nom_Fichier)) & "' AND SERV_EBICS_PROFIL.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERV_EBICS_PROFIL.NOM_PROFIL_SE = '" & EchapperSql(Profil) & "';"
            Else
                StrSign_Profil = "SELECT * FROM SERV_EBICS_PROFIL, SERVEUR WHERE SERV_EBICS_PROFIL.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERV_EBICS_PROFIL.NOM_PROFIL_SE = '" & EchapperSql(Profil) & "';"
            End If
            DtbServeurBanque = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrSign_Profil, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
            ' Zero rows means no certificate setup; one row is used directly; several rows are
            ' narrowed by file format below.
            If DtbServeurBanque.Rows.Count = 0 Then
                LblMessage.Text = TurboDLL.General.Traduire("Votre profil est habilité à signer, mais le paramétrage de vos certificats pour ce compte n'a pas été trouvé.")
                BtnOK.Enabled = False
            ElseIf DtbServeurBanque.Rows.Count = 1 Then
                myPartnerId = DtbServeurBanque.Rows(0)("PARTNERID")
                myUserID = DtbServeurBanque.Rows(0)("USERID")
                myConfig_Cert_Sign = DtbServeurBanque.Rows(0)("CERT_SIGN_CONFIG")
                ' A NULL CERT_SIGN_X509 means certificate initialisation is unfinished, so signing
                ' stays disabled.
                If DtbServeurBanque.Rows(0)("CERT_SIGN_X509") Is DBNull.Value Then
                    LblMessage.Text = TurboDLL.General.Traduire("Votre profil est habilité à signer, mais l'initialisation de vos certificats pour ce compte n'est pas terminée.")
                    BtnOK.Enabled = False
                Else
                    Cert_Sign_X509 = DtbServeurBanque.Rows(0)("CERT_SIGN_X509")
                    Dim getX509 = New X509Certificate2(FromBase64(Cert_Sign_X509))
                    LblMessage.Text = TurboDLL.General.Traduire("Certificat :") & " " & ExtractCN(getX509.SubjectName.Name) & vbNewLine & vbNewLine & TurboDLL.General.Traduire("Délivré par :") & " " & ExtractCN(getX509.IssuerName.Name)
                    LblMessage.ForeColor = Color.Black
                    LblDateCertificat.Text = TurboDLL.General.Traduire("Date d'expiration :") & " " & getX509.NotAfter.ToShortDateString
                    AlertRenouvellement(getX509)
                    ' Expiry shading uses GintWarning_Expiration months. With a value of 3, a
                    ' certificate ending in two months turns the date orange and shows
                    ' BtnRenewNow, an expired one turns it dark red, and anything later stays
                    ' black. AlertRenouvellement separately applies its fixed 30-day popup.
                    If getX509.NotAfter > Now AndAlso getX509.NotAfter < Now.AddMonths(GintWarning_Expiration) Then
                        LblDateCertificat.ForeColor = Color.DarkOrange
                        LblDateCertificat.ToolTip = TurboDLL.General.Traduire("Votre certificat est en train d'expirer, pensez à le renouveler.")
                        BtnRenewNow.Visible = True
                        LblDateCertificat.Visible = True

                    ElseIf getX509.NotAfter < Now Then
                        LblDateCertificat.ForeColor = Color.DarkRed
                        LblDateCertificat.ToolTip = TurboDLL.General.Traduire("Votre certificat a expiré")
                        LblDateCertificat.Visible = True

                    Else
                        LblDateCertificat.ForeColor = Color.Black
                        LblDateCertificat.ToolTip = ""
                        LblDateCertificat.Visible = True
                    End If
                End If
            ElseIf DtbServeurBanque.Rows.Count > 1 Then
                'Ajout du file format dans la requete pour mieux différencier les comptes dans les cas du VCOM
                Dim StrFileFormat As String = RetourneFileFormatOperation(CLSInfoFichier.Type_Fichier)

                ' Same query with OPE_EBICS and OPERATION joined and FILE_FORMAT limited to the
                ' list from RetourneFileFormatOperation. For any type other than VCOM, that list
                ' holds a single fixed literal.
                StrSign_Profil = "SELECT * FROM SERV_EBICS_PROFIL, SERVEUR, OPE_EBICS, OPERATION WHERE SERVEUR.CODE_BANQUE = '" & EchapperSql(Detection_Code_Banque_Remise(Nom_Fichier)) & "' AND SERV_EBICS_PROFIL.ID_SERVEUR = SERVEUR.ID_SERVEUR AND OPE_EBICS.FILE_FORMAT IN (" & StrFileFormat & ") AND OPE_EBICS.ID_OPERATION = OPERATION.ID_OPERATION AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERV_EBICS_PROFIL.NOM_PROFIL_SE = '" & EchapperSql(Profil) & "';"
                Dim DtbSignServeurBanque As DataTable
                DtbSignServeurBanque = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrSign_Profil, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

                ' Only a single matching row is used directly; zero or several rows fall through
                ' to the combo.
                If DtbSignServeurBanque.Rows.Count = 1 Then
                    myPartnerId = DtbSignServeurBanque.Rows(0)("PARTNERID")
                    myUserID = DtbSignServeurBanque.Rows(0)("USERID")
                    myConfig_Cert_Sign = DtbSignServeurBanque.Rows(0)("CERT_SIGN_CONFIG")
                    If DtbSignServeurBanque.Rows(0)("CERT_SIGN_X509") Is DBNull.Value Then
                        LblMessage.Text = TurboDLL.General.Traduire("Votre profil est habilité à signer, mais l'initialisation de vos certificats pour ce compte n'est pas terminée.")
                        BtnOK.Enabled = False
                        Exit Sub
                    Else
                        Cert_Sign_X509 = DtbSignServeurBanque.Rows(0)("CERT_SIGN_X509")
                        Dim getX509 = New X509Certificate2(FromBase64(Cert_Sign_X509))
                        LblMessage.Text = TurboDLL.General.Traduire("Certificat :") & " " & ExtractCN(getX509.SubjectName.Name) & vbNewLine & vbNewLine & TurboDLL.General.Traduire("Délivré par :") & " " & ExtractCN(getX509.IssuerName.Name)
                        LblMessage.ForeColor = Color.Black
                        LblDateCertificat.Text = TurboDLL.General.Traduire("Date d'expiration :") & " " & getX509.NotAfter.ToShortDateString
                        AlertRenouvellement(getX509)
                        If getX509.NotAfter > Now AndAlso getX509.NotAfter < Now.AddMonths(GintWarning_Expiration) Then
                            LblDateCertificat.ForeColor = Color.DarkOrange
                            LblDateCertificat.ToolTip = TurboDLL.General.Traduire("Votre certificat est en train d'expirer, pensez à le renouveler.")
                            BtnRenewNow.Visible = True
                            LblDateCertificat.Visible = True
                        ElseIf getX509.NotAfter < Now Then
                            LblDateCertificat.ForeColor = Color.DarkRed
                            LblDateCertificat.ToolTip = TurboDLL.General.Traduire("Votre certificat a expiré")
                            LblDateCertificat.Visible = True
                        Else
                            LblDateCertificat.ForeColor = Color.Black
                            LblDateCertificat.ToolTip = ""
                            LblDateCertificat.Visible = True
                        End If
                    End If
                Else
                    'Mettre une combo 
                    LblConfigurationsMultiples.Visible = True
                    CmbConfigurationsMultiples.Visible = True
                    ' The combo is bound to the broader result of the first query, not the
                    ' narrowed one, showing NOM_SERVEUR with ID_PROFIL as value. Setting
                    ' DataSource before ValueMember matters: the selection handler exits while
                    ' ValueMember is empty and loads the first row once ValueMember is assigned.
                    CmbConfigurationsMultiples.DataSource = DtbServeurBanque
                    CmbConfigurationsMultiples.DisplayMember = "NOM_SERVEUR"
                    CmbConfigurationsMultiples.ValueMember = "ID_PROFIL"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit between quotes in the SQL text; Nothing
    ''' gives an empty string. Example: l'agence becomes l''agence.
    ''' </summary>
    Private Shared Function EchapperSql(ByVal Valeur As String) As String
        If Valeur Is Nothing Then Return ""
        Return Valeur.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Shows a warning when the certificate ends within 30 days but has not yet ended.
    ''' GblnAlerteCertificatDejaVue is a shared flag, so once it is set the popup does not reappear
    ''' for later files or forms while it stays True.
    ''' </summary>
    Private Sub AlertRenouvellement(ByVal mycetificatetemp As System.Security.Cryptography.X509Certificates.X509Certificate2)
        If mycetificatetemp.NotAfter > Now AndAlso mycetificatetemp.NotAfter < Now.AddDays(30) AndAlso GblnAlerteCertificatDejaVue = False Then
            XtraMessageBox.Show(TurboDLL.General.Traduire("Votre certificat materiel expire dans moins de 30 jours,") & vbNewLine & vbNewLine & TurboDLL.General.Traduire("il est recommandé de le renouveler dès que possible."), TurboDLL.General.Traduire("Attention: le certificat est en train d'expirer"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GblnAlerteCertificatDejaVue = True
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 on success, 1 when the user cancels or keeps an existing signature, and any other
    ''' value as an error code from ZaldaLix or the worker. Reaching End Function without a Return
    ''' yields the Integer default 0, which is how the success path reports.
    ''' </summary>
    Public Function Sign_File() As Integer
        Dim UserSignatureData As UserSignatureData
        Dim UserSignatureDataNew As New UserSignatureData
        Dim OrderSignatureData As OrderSignatureData

        ' Computed before the .sig file is read, so stored entries can be compared against the
        ' current content.
        HashFichier = TurboDLL.GestionDesFichiers.CalculHashSHA1Fichier(myNom_Fichier, "")

        'Lors de la signature du superSignataire, on efface toutes les signatures déjà contenues dans le fichier Signature
        '-----------------------------------------------------------------------------------------------------------------
        If blnSuperSignataire Then
            ' A super-signatory starts from an empty collection, so only their own signature will
            ' be written.
            File.Delete(myNom_Fichier & ".sig")
        End If

        ' Entries are read through TripleDesDecrypt and XML deserialisation, then rebuilt into
        ' UserSignatureDataNew rather than edited in place. Anything not copied over is dropped
        ' when the file is rewritten.
        If File.Exists(myNom_Fichier & ".sig") Then
            'Désérialiser le contenu du fichier .SIG 
            UserSignatureData = DeserializeXMLToObject(TripleDesDecrypt(File.ReadAllBytes(myNom_Fichier & ".sig")), GetType(UserSignatureData))

            For Each OrderSignatureData In UserSignatureData.OrderSignatureDataCollection
                ' For each entry: the same file hash with another profile is kept. The same hash
                ' with this profile asks whether to overwrite; Yes drops it, while No returns 1
                ' and leaves the file untouched. A different hash means the file changed since
                ' that signature, so it is reported and dropped.
                If ToBase64(OrderSignatureData.X509Data.X509SKI) = HashFichier Then
                    If OrderSignatureData.X509Data.X509SubjectName = myProfil Then
                        Dim inc = XtraMessageBox.Show(TurboDLL.General.Traduire("Il existe déjà une signature effectuée par l'utilisateur") & " " & myProfil & "." & vbCrLf & TurboDLL.General.Traduire("Souhaitez-vous écraser votre ancienne signature ?"), TurboDLL.General.Traduire("Suppression de l'ancienne signature"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                        If inc = Windows.Forms.DialogResult.Yes Then
                            'Ne pas reprendre la signature
                            Continue For
                        Else
                            'Interrompre le processus de signature, ne pas reprendre l'ancienne signature mais ne pas la supprimer
                            Return 1
                        End If
                    Else
                        UserSignatureDataNew.OrderSignatureDataCollection.Add(OrderSignatureData)
                    End If
                Else
                    If ToBase64(OrderSignatureData.X509Data.X509SKI) <> HashFichier Then
                        XtraMessageBox.Show(TurboDLL.General.Traduire("Le fichier a été signé par l'utilisateur") & " " & OrderSignatureData.X509Data.X509SubjectName & TurboDLL.General.Traduire(", mais cette signature n'est plus cohérente avec le fichier en cours.") & vbCrLf & TurboDLL.General.Traduire("Cette signature va être supprimée"), TurboDLL.General.Traduire("Opération de signature du fichier") & " " & myNom_Fichier, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Next
        End If

        ' Loads the signing parameters into a fresh TOperation from which ClsZALDALIX is built. A
        ' nonzero cr there aborts before any background work, and a LastError equal to the
        ' translated cancel text becomes return code 1.
        Dim myCLSOperation As New TOperation
        myCLSOperation.ClsEBICS.Profil = myProfil
        myCLSOperation.ClsEBICS.PartnerId = myPartnerId
        myCLSOperation.ClsEBICS.UserId = myUserID
        myCLSOperation.ClsEBICS.Config_Cert_Sign = myConfig_Cert_Sign
        myCLSOperation.ClsEBICS.Cert_Sign_X509 = Cert_Sign_X509
        ' ### ZALDALIX ON ###
        MyCLSZaldaLix = New ClsZALDALIX(myCLSOperation, True)
        If MyCLSZaldaLix.cr <> 0 Then

            If MyCLSZaldaLix.LastError = TurboDLL.General.Traduire("Annulation Utilisateur") Then
                Return 1
            Else
                Return MyCLSZaldaLix.cr
            End If

        End If

        ' Controls are disabled so no second signature or configuration change can start while the
        ' worker runs.
        BtnOK.Enabled = False
        BtnAnnuler.Enabled = False
        CmbConfigurationsMultiples.Enabled = False
        LblMessage.Text = TurboDLL.General.Traduire("Génération de la signature")
        gblnSignatureTermine = False
        ' The loop below keeps the UI thread pumping messages with DoEvents, which lets
        ' BgwSign_ProgressChanged and the BeginInvoke calls of the ShowModal helpers run while the
        ' worker waits on them. The label gains one dot per 100 ms pass and is reset on the sixth,
        ' so it cycles between no dots and five.
        BgwSign.RunWorkerAsync(Me)
        Application.DoEvents()
        Dim StrAffichage As String = LblMessage.Text
        While Not gblnSignatureTermine
            Application.DoEvents()
            Threading.Thread.Sleep(100)
            LblMessage.Text &= "."
            If LblMessage.Text.Length > (StrAffichage.Length + 5) Then
                LblMessage.Text = StrAffichage
            End If
        End While

        ' The worker stores failures in Global_CLSTeletransmissionEBICS. When its cr is nonzero,
        ' that code is returned after closing ZaldaLix and the .sig file is left unchanged.
        If (Global_CLSTeletransmissionEBICS IsNot Nothing) AndAlso (Global_CLSTeletransmissionEBICS.cr <> 0) Then
            MyCLSZaldaLix.Close()
            Return Global_CLSTeletransmissionEBICS.cr
        Else
            LblMessage.Text = ""
            Dim myOrderSignatureData As New OrderSignatureData
            myOrderSignatureData.UserID = myUserID
            myOrderSignatureData.PartnerID = myPartnerId
            ' Each entry carries a fixed version string, the signature from ZaldaLix, the
            ' certificate bytes, the profile as X509SubjectName and the file hash as X509SKI. The
            ' last two fields are what later runs of this method compare.
            myOrderSignatureData.SignatureVersion = "A005"
            myOrderSignatureData.SignatureValue = MyCLSZaldaLix.Signature
            myOrderSignatureData.X509Data.X509Certificate = FromBase64(Cert_Sign_X509)
            myOrderSignatureData.X509Data.X509SubjectName = myProfil
            myOrderSignatureData.X509Data.X509SKI = FromBase64(HashFichier)
            ' X509CRL is reused to hold the local signing time as UTF-8 text with seven
            ' fractional-second digits.
            myOrderSignatureData.X509Data.X509CRL = Encoding.UTF8.GetBytes(Date.Now.ToString("yyyy-MM-ddTHH:mm:ss.fffffff"))
            UserSignatureDataNew.OrderSignatureDataCollection.Add(myOrderSignatureData)

            Dim UserSignature As String
            ' The whole collection, kept entries plus the new one, is serialised and encrypted,
            ' replacing the previous .sig file.
            UserSignature = SerializeObjectToXML(UserSignatureDataNew, GetType(UserSignatureData))
            File.WriteAllBytes(myNom_Fichier & ".sig", TripleDesEncrypt(UserSignature))
            MyCLSZaldaLix.Close()

        End If

    End Function

    ''' <summary>
    ''' Retry is set when the chosen configuration has no certificate yet. Cancelling the close
    ''' keeps the dialog open, so the user can pick another server or cancel.
    ''' </summary>
    Private Sub FormSignature_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult = System.Windows.Forms.DialogResult.Retry Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FormSignature_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Trad
        '-------------------------------------------------
        LabelControl1.Text = TurboDLL.General.Traduire("Signataire :")
        BtnAnnuler.Text = TurboDLL.General.Traduire("Annuler")
        BtnOK.Text = TurboDLL.General.Traduire("Confirmer la signature")
        LabelControl6.Text = TurboDLL.General.Traduire("Montant Total :")
        LabelControl9.Text = TurboDLL.General.Traduire("Compte :")
        LabelControl8.Text = TurboDLL.General.Traduire("Type de Fichier :")
        LabelControl7.Text = TurboDLL.General.Traduire("Fichier :")
        LblConfigurationsMultiples.Text = TurboDLL.General.Traduire("Plusieurs configurations sont compatibles avec le fichier à envoyer, veuillez sélectionner le serveur bancaire :")
        BtnToutAnnuler.Text = TurboDLL.General.Traduire("Tout Annuler")
        GroupBox1.Text = TurboDLL.General.Traduire("Caractéristiques du fichier à signer")
        ChkConfirmationAuto.Properties.Caption = TurboDLL.General.Traduire("Ne plus demander de confirmation pour les fichiers suivants")
        BtnRenewNow.Text = TurboDLL.General.Traduire("Renouveler les certificats")
        Me.Text = TurboDLL.General.Traduire("Signature")
        '-------------------------------------------------

        LblProfil.Text = myProfil

        ' Multi-file signing shows the auto-confirm box and Tout Annuler; the box starts from the
        ' shared General.GblnConfirmationAuto value.
        If General.GblnMultiSign Then
            ChkConfirmationAuto.Visible = True
            BtnToutAnnuler.Visible = True
        End If

        ChkConfirmationAuto.Checked = General.GblnConfirmationAuto

        ' With auto-confirmation on and no configuration choice pending, signing starts without
        ' user action.
        If General.GblnConfirmationAuto AndAlso CmbConfigurationsMultiples.Items.Count = 0 Then
            'Auto clic
            BtnOK.PerformClick()
        End If

        ' Publishes this instance in General.GFrmSignature once setup is done.
        General.GFrmSignature = Me
    End Sub

    ''' <summary>
    ''' Order matters: a configuration picked in the combo is reloaded first, then the flow may be
    ''' validated, then Sign_File runs. The returned code selects the outcome below.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If gstrID_Profil <> "" Then
            ' Val and CLng turn the stored id into a number before it enters the SQL; text with no
            ' leading digits becomes 0.
            Dim StrProfil As String = "SELECT * FROM SERV_EBICS_PROFIL WHERE ID_PROFIL = " & CLng(Val(gstrID_Profil)) & ";"
            Dim DtbProfil As DataTable
            DtbProfil = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrProfil, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

            myPartnerId = DtbProfil.Rows(0)("PARTNERID")
            myUserID = DtbProfil.Rows(0)("USERID")
            myConfig_Cert_Sign = DtbProfil.Rows(0)("CERT_SIGN_CONFIG")
            If DtbProfil.Rows(0)("CERT_SIGN_X509") Is DBNull.Value Then
                XtraMessageBox.Show(TurboDLL.General.Traduire("L'initialisation de vos certificats pour ce serveur n'est pas terminé, vous ne pouvez pas encore signer avec cette configuration."), TurboDLL.General.Traduire("Opération de signature du fichier") & " " & System.IO.Path.GetFileName(myNom_Fichier), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Retry keeps the form open through FormSignature_FormClosing, so the user can
                ' choose a different configuration.
                Me.DialogResult = DialogResult.Retry
                Exit Sub
            Else
                Cert_Sign_X509 = DtbProfil.Rows(0)("CERT_SIGN_X509")
            End If
        End If

        Dim strPlural As String
        Dim mySignMessage As String

        ' Same three conditions as in the constructor: a profile that may also validate does so
        ' here, before signing.
        If MyClassParapheur.IsProfilAutoriseValidation(Nothing) AndAlso MyClassParapheur.FluxValide AndAlso Not TurboDLL.ParapheurValideur.IsSeparationRoleValideurSignataire Then
            ValiderCeFlux(myNom_Fichier)
        End If

        Select Case Sign_File()
            Case 0 'Signature OK
                strPlural = TurboDLL.General.Traduire("Le fichier") & " " & System.IO.Path.GetFileName(myNom_Fichier) & " " & TurboDLL.General.Traduire("a été signé par") & " " & General.GProfil
                ' The log entry carries the Base64 of the whole encrypted .sig file just written.
                mySignMessage = ToBase64(System.IO.File.ReadAllBytes(myNom_Fichier & ".sig")) 'Blob Signature
                Call TurboDLL.GestionLogs.GestionLog.InsertLog(Acces_Donnees.ListeModule.ModuleParapheur.ValeurModule, TurboDLL.GestionLogs.CodeActionLog.SignatureDeFichier, TurboDLL.GestionLogs.TypeElementLog.FluxTE, myNom_Fichier, True, strPlural, True, mySignMessage, Nothing, Nothing, True, Nothing, Nothing)

                'Envoie du fichier en TSS au reseau1
                Dim myTssSignature As List(Of TurboDLL.TSS.SignatureTss) = New List(Of TurboDLL.TSS.SignatureTss)
                ' The signatures read back from the .sig file are registered with the TSS module
                ' under the Base64 hash of the file to validate.
                myTssSignature = TurboDLL.TSS.SigToListOfTSSSignature(myNom_Fichier)
                Call TurboDLL.TSS.InsertionInformationEnvoiFlux(ToBase64(TurboDLL.TSS.CalculHashFichierAValider(myNom_Fichier, False, Nothing, Nothing, Nothing)), Nothing, Date.MinValue, myTssSignature)

                ' A fresh validator instance re-reads the file's state after the new signature, so
                ' FluxSigne reflects it.
                Dim myValideur As New TurboDLL.ParapheurValideur.ClassParapheurValideur(myNom_Fichier, Nothing)
                ' Sending is offered only when the current profile passes Verification_Droits_T,
                ' the flow counts as signed, this is not a multi-file session, TSS.isFluxEnvoyable
                ' allows it and semi-automatic integration is off. Otherwise only a success
                ' message appears, and auto-confirmation suppresses it.
                If Verification_Droits_T(General.GProfil) AndAlso myValideur.FluxSigne AndAlso Not General.GblnMultiSign AndAlso TSS.isFluxEnvoyable(myNom_Fichier) AndAlso Not TurboDLL.Releve.IsIntegrationPrevSemiAutoActivee Then

                    ' If the TSS suite is active and the AUTH_SEV2 TRANSMISSION_AUTO field reads
                    ' true, the user is only told the file will be sent automatically.
                    If TurboDLL.TSS.IsSuiteActive() AndAlso TurboDLL.General.TransformeCBool(General.RecupererDonneeChamp(TurboDLL.AccesModules.ListeModule.ModuleTSS.BDD, "AUTH_SEV2", "TRANSMISSION_AUTO", "", "")) Then
                        XtraMessageBox.Show(TurboDLL.General.Traduire("L'opération de signature du fichier") & " " & System.IO.Path.GetFileName(myNom_Fichier) & " " & TurboDLL.General.Traduire("s'est effectuée avec succès.") & vbNewLine & vbNewLine & TurboDLL.General.Traduire("Le fichier sera transmis automatiquement d'ici quelques instants."), TurboDLL.General.Traduire("Opération de signature du fichier"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Dim inc As Windows.Forms.DialogResult
                        inc = XtraMessageBox.Show(TurboDLL.General.Traduire("L'opération de signature du fichier") & " " & System.IO.Path.GetFileName(myNom_Fichier) & " " & TurboDLL.General.Traduire("s'est effectuée avec succès.") & vbNewLine & vbNewLine & TurboDLL.General.Traduire("Souhaitez-vous envoyer le fichier maintenant ?"), TurboDLL.General.Traduire("Opération de signature du fichier"), MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                        If inc = Windows.Forms.DialogResult.Yes Then
                            ' Yes hides this form and re-enters General.Main with two arguments:
                            ' the file path after /ope+ and the current profile after /profils+.
                            Dim myArg(2 - 1) As String
                            myArg(0) = "/ope+" & myNom_Fichier
                            myArg(1) = "/profils+" & General.GProfil
                            Me.Visible = False
                            Call General.Main(myArg)
                        End If
                    End If
                Else
                    If Not General.GblnConfirmationAuto Then
                        XtraMessageBox.Show(TurboDLL.General.Traduire("L'opération de signature du fichier") & " " & System.IO.Path.GetFileName(myNom_Fichier) & " " & TurboDLL.General.Traduire("s'est effectuée avec succès."), TurboDLL.General.Traduire("Opération de signature du fichier"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

                ' In a multi-file session, a signed and sendable file is appended to the shared
                ' list of files to send after signing; the list is created on first use.
                If myValideur.FluxSigne AndAlso General.GblnMultiSign AndAlso TSS.isFluxEnvoyable(myNom_Fichier) Then
                    If General.GListeFichier_A_Envoyer_Apres_Signature Is Nothing Then
                        General.GListeFichier_A_Envoyer_Apres_Signature = New Communication.Liste_Fichier
                    End If
                    Dim myfic As New Communication.Fichier
                    myfic.Value = myNom_Fichier
                    General.GListeFichier_A_Envoyer_Apres_Signature.Add(myfic)
                End If

            ' Code 1 comes from the user cancelling or declining to overwrite an existing
            ' signature.
            Case 1
                XtraMessageBox.Show(TurboDLL.General.Traduire("L'opération de signature est annulée"), TurboDLL.General.Traduire("Signature annulée") & " ", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case Else
                ' Errors recorded by the worker take priority over ZaldaLix's LastError.
                If Not IsNothing(Global_CLSTeletransmissionEBICS) AndAlso Not Global_CLSTeletransmissionEBICS.Liste_Erreurs = "" Then
                    XtraMessageBox.Show(Global_CLSTeletransmissionEBICS.Liste_Erreurs, TurboDLL.General.Traduire("Opération de signature annulée"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Dim strMessage As String = ""
                    ' Without a worker error, ZaldaLix's LastError is shown if set; otherwise a
                    ' generic text is shown.
                    If Not MyCLSZaldaLix Is Nothing AndAlso MyCLSZaldaLix.LastError <> "" Then
                        strMessage = MyCLSZaldaLix.LastError
                    Else
                        strMessage = TurboDLL.General.Traduire("Problème lors de la signature")
                    End If
                    XtraMessageBox.Show(strMessage, TurboDLL.General.Traduire("Opération de signature annulée"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Maps an operation code to its French label; * and 0 both mean every operation. An unlisted
    ''' code containing INST, such as SDD_INST, falls back to the generic instant-transfer label,
    ''' and anything else gives Type inconnu.
    ''' </summary>
    Friend Function RetourneLibelleOperation(ByVal strOperation As String) As String

        Select Case strOperation
            Case "*", "0"
                Return "Toutes Opérations"
            Case "AVP"
                Return "Avis de prélèvements"
            Case "VIR"
                Return "Virements Domestiques"
            Case "VCOM"
                Return "Virements Commerciaux"
            Case "VSOT"
                Return "Virements de Trésorerie"
            Case "VMO"
                Return "Virements Multi-Ordonnateurs"
            Case "ETR"
                Return "Virements Européens / Internationaux"
            Case "MT101"
                Return "Virements MT101"
            Case "SCT"
                Return "Virements SEPA"
            Case "SDD"
                Return "Prélèvements SEPA"
            Case "SDD B2B"
                Return "Prélèvements SEPA B2B"
            Case "SALA"
                Return "Virement de Salaire SEPA"
            Case "RLC"
                Return "Relevés de LCR à payer"
            Case "LCR"
                Return "Remise de LCR"
            Case "LMC"
                Return "Lettre chèques"
            Case "SMRP13"
                Return "Demande de règlement SEPAmail"
            Case "SMRP14"
                Return "Réponse à une demande de règlement SEPAmail"

                'SEPA Instantané
            Case "TREA"
                Return "Virement de Trésorerie"
            Case "CASH"
                Return "Virement de Nivellement"
            Case "GOVT"
                Return "Virement Administratif"
            Case "SUPP"
                Return "Virement Fournisseur"
            Case "INST"
                Return "Virement Instantané"
            Case "SALA_INST"
                Return "Virement de Salaire (instantané)"
            Case "TREA_INST"
                Return "Virement de Trésorerie (instantané)"
            Case "CASH_INST"
                Return "Virement de Nivellement (instantané)"
            Case "GOVT_INST"
                Return "Virement Administratif (instantané)"
            Case "SUPP_INST"
                Return "Virement Fournisseur (instantané)"


            Case Else
                If strOperation.Contains("INST") Then
                    Return "Virement Instantané"
                End If
                Return "Type inconnu"
        End Select
    End Function

    ''' <summary>
    ''' Returns the quoted, comma-separated FILE_FORMAT list that the constructor inserts into an IN
    ''' clause. Only VCOM has real formats; every other type yields one fixed literal.
    ''' </summary>
    Friend Function RetourneFileFormatOperation(ByVal strFileFormat As String) As String

        Select Case strFileFormat
            Case "VCOM"
                Return "'pain.xxx.payext96a.vct', 'pain.xxx.payext912.vct', 'pain.xxx.vcom400.vct'"
            Case Else
                Return "'File Format inconnu'"
        End Select
    End Function


    ''' <summary>
    ''' Handles both SelectedIndexChanged and ValueMemberChanged, so it runs when the combo is bound
    ''' as well as when the user picks a server. While ValueMember is still empty, SelectedValue is
    ''' not yet an ID_PROFIL value, hence the early exit.
    ''' </summary>
    Private Sub CmbConfigurationsMultiples_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbConfigurationsMultiples.SelectedIndexChanged, CmbConfigurationsMultiples.ValueMemberChanged
        If CmbConfigurationsMultiples.ValueMember = "" Then Exit Sub
        gstrID_Profil = CStr(CmbConfigurationsMultiples.SelectedValue)
        Try
            If gstrID_Profil <> "" Then
                ' Loads the chosen row's partner, user and certificate settings into the fields
                ' Sign_File uses. Any exception, such as one from an empty result, just clears the
                ' message.
                Dim StrProfil As String = "SELECT * FROM SERV_EBICS_PROFIL WHERE ID_PROFIL = " & CLng(Val(gstrID_Profil)) & ";"
                Dim DtbProfil As DataTable
                DtbProfil = TurboDLL.BaseDeDonnees.RecupererDonneesBase(StrProfil, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

                myPartnerId = DtbProfil.Rows(0)("PARTNERID")
                myUserID = DtbProfil.Rows(0)("USERID")
                myConfig_Cert_Sign = DtbProfil.Rows(0)("CERT_SIGN_CONFIG")
                If DtbProfil.Rows(0)("CERT_SIGN_X509") Is DBNull.Value Then
                    LblMessage.Text = TurboDLL.General.Traduire("L'initialisation de vos certificats pour ce serveur n'est pas terminé, vous ne pouvez pas encore signer avec cette configuration.")
                    Me.DialogResult = DialogResult.Retry
                    Exit Sub
                Else
                    Cert_Sign_X509 = DtbProfil.Rows(0)("CERT_SIGN_X509")
                    Dim getX509 = New X509Certificate2(FromBase64(Cert_Sign_X509))
                    ' Unlike the constructor, this message uses a single line break and does not
                    ' refresh the expiry label.
                    LblMessage.Text = TurboDLL.General.Traduire("Certificat :") & " " & ExtractCN(getX509.SubjectName.Name) & vbNewLine & TurboDLL.General.Traduire("Délivré par :") & " " & ExtractCN(getX509.IssuerName.Name)
                End If
            End If
        Catch ex As Exception
            LblMessage.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the BackgroundWorker thread. Exceptions from ZaldaLix_Generate_Signature are caught,
    ''' so it reaches the final line that sets gblnSignatureTermine and releases the wait loop in
    ''' Sign_File. Results travel back through the signature held in MyCLSZaldaLix and through
    ''' Global_CLSTeletransmissionEBICS.
    ''' </summary>
    Private Sub BgwSign_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgwSign.DoWork
        Dim myForm As FormSignature = Nothing
        If Not e Is Nothing Then
            Try
                myForm = CType(e.Argument, FormSignature)
            Catch ex As Exception
            End Try
        End If

        Dim mySign As Integer
        Try
            mySign = MyCLSZaldaLix.ZaldaLix_Generate_Signature(myNom_Fichier)
        Catch ex As Exception
            ' A thrown error is recorded like a returned code, so the waiting loop still ends.
            mySign = System.Runtime.InteropServices.Marshal.GetHRForException(ex)
            If Global_CLSTeletransmissionEBICS Is Nothing Then
                Global_CLSTeletransmissionEBICS = New CLSTeletransmissionEBICS
            End If
            Global_CLSTeletransmissionEBICS.Liste_Erreurs = ex.Message
        End Try
        ' Any nonzero code is stored in cr, which Sign_File checks. An exception message already
        ' stored is kept; otherwise crToString supplies the text.
        If mySign <> 0 Then
            If Global_CLSTeletransmissionEBICS Is Nothing Then
                Global_CLSTeletransmissionEBICS = New CLSTeletransmissionEBICS
            End If
            Global_CLSTeletransmissionEBICS.cr = mySign
            If Global_CLSTeletransmissionEBICS.Liste_Erreurs = "" Then
                Global_CLSTeletransmissionEBICS.Liste_Erreurs = crToString(mySign)
            End If
        End If
        gblnSignatureTermine = True
    End Sub

    Private Sub BgwSign_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwSign.ProgressChanged
        ' Only the progress value -4 is handled. UserState must then be a CLSEBICS, the password
        ' form is shown modally on the UI thread, and gBlnAttenteForm is cleared afterwards.
        If e.ProgressPercentage = -4 Then
            MyFormPassword = New FormPasswordEBICS(CType(e.UserState, CLSEBICS), True)
            MyFormPassword.ShowDialog()
            gBlnAttenteForm = False
        End If
    End Sub

    Private Delegate Sub ShowModalDialogHandler(ByVal dialog As System.Windows.Forms.Form)
    ''' <summary>
    ''' Callable from any thread. From a worker it sets gBlnAttenteForm, queues itself onto the UI
    ''' thread with BeginInvoke and returns at once, so a caller that needs to wait must poll
    ''' gBlnAttenteForm. On the UI thread it shows the dialog, refreshes this form and clears the
    ''' flag.
    ''' </summary>
    Public Sub ShowModalDialog(ByVal dialog As System.Windows.Forms.Form)
        If Me.InvokeRequired Then
            gBlnAttenteForm = True
            Me.BeginInvoke(New ShowModalDialogHandler(AddressOf ShowModalDialog), dialog)
        Else
            dialog.ShowDialog()
            Me.Refresh()
            gBlnAttenteForm = False
        End If
    End Sub

    Private Delegate Sub ShowModalMsgBoxHandler(ByRef Clsmsgbox As ClsModalMsgBox)
    ''' <summary>
    ''' Same pattern as ShowModalDialog for a message box described by ClsModalMsgBox; the button
    ''' the user presses is not passed back.
    ''' </summary>
    Public Sub ShowModalMsgBoxDialog(ByRef Clsmsgbox As ClsModalMsgBox)
        If Me.InvokeRequired Then
            gBlnAttenteForm = True
            Me.BeginInvoke(New ShowModalMsgBoxHandler(AddressOf ShowModalMsgBoxDialog), Clsmsgbox)
        Else
            XtraMessageBox.Show(Clsmsgbox.StrContenuMsgBox, Clsmsgbox.strCaptionMsgbox, Clsmsgbox.MsgBoxButtons, Clsmsgbox.IconMsgBox)
            gBlnAttenteForm = False
        End If
    End Sub

    Public Function Format_Montant_Text(ByRef Montant As TurboDLL.Montant_Devise, ByRef Type_Fichier As String) As String
        ' Literal spaces in the pattern group the thousands, and the decimal point follows the
        ' current culture. Unused leading positions still emit spaces, hence Trim. Example: 1234.5
        ' with currency EUR gives 1 234.50 EUR, using the culture's decimal separator.
        Format_Montant_Text = Trim(Format(Montant.Value, "### ### ### ### ##0.00") + " " + Montant.Currency)
    End Function

    Public Function Format_Compte_Text(ByRef Compte As String) As String
        ' Spaces are removed first. Strings.Replace returns Nothing for an empty input, which the
        ' next line turns into an empty result.
        Dim StrTemp As String = Replace(Compte, " ", "")
        If StrTemp Is Nothing Then Return ""
        Dim StrResultat As String = ""
        Dim intIncrement As Integer

        ' Twenty-one characters are split 5-5-11, so 123456789012345678901 becomes 12345 67890
        ' 12345678901. Any other length is cut into groups of four: FR7630004000 gives FR76 3000
        ' 4000, and Trim removes the empty last group.
        If StrTemp.Length = 21 Then
            StrResultat = Trim(Mid(StrTemp, 1, 5) & " " & Mid(StrTemp, 6, 5) & " " & Mid(StrTemp, 11, 11))
        Else
            ' The loop bound uses the original length, spaces included, while Mid reads the
            ' stripped text. Extra passes only append empty groups at the end, which Trim removes.
            For intIncrement = 0 To CInt(Int(Compte.Length / 4.0))
                StrResultat &= " " & Mid(StrTemp, intIncrement * 4 + 1, 4)
            Next intIncrement
        End If
        'Enlève les espaces au début et à la fin de la chaine
        Return Trim(StrResultat)
    End Function

    Private Sub ChkConfirmationAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkConfirmationAuto.CheckedChanged
        ' Writes the shared setting at once, so the following signature forms in the same session
        ' start auto-confirmed.
        General.GblnConfirmationAuto = ChkConfirmationAuto.Checked
    End Sub

    Private Sub BtnRenewNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRenewNow.Click
        ' Delegates certificate renewal to General.FermetureProgramme with the fixed code 7.
        General.FermetureProgramme(7)
    End Sub
End Class
