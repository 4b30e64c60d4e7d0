Imports Org.BouncyCastle.Crypto
Imports System.Security.Cryptography
Imports Org.BouncyCastle.Crypto.Generators
Imports System.Security.Cryptography.X509Certificates
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.X509
Imports Org.BouncyCastle.Crypto.Operators
Imports Org.BouncyCastle.Math
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Xml.XPath
Imports Org.BouncyCastle.Asn1
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Crypto.Prng
Imports Org.BouncyCastle.Crypto.Engines
Imports Org.BouncyCastle.Crypto.Modes
Imports Org.BouncyCastle.Crypto.Paddings
Imports Org.BouncyCastle.Crypto.Encodings
Imports TurboDLL

''' <summary>
''' Provides the EBICS security operations for one transmission: obtaining and caching certificate
''' passwords, generating self-signed PKCS#12 key files, signing order data and XML, verifying bank
''' responses, and wrapping and unwrapping AES transaction keys. A configuring constructor loads the
''' signature, authentication and encryption certificate settings into Params_Sign, Params_Auth and
''' Params_Encr. It also records the accepted password in the shared gListeClsPassword list, which
''' the later signing, certificate and decryption methods search to open the key files. Results
''' travel through public fields rather than return values: Hash, Signature, ClearKey, ClearIV,
''' EncryptedKey, EncryptedData and ClearData, with their lg lengths, are overwritten by each call,
''' so a caller reads them before starting the next operation. Integer results use 0 for success,
''' while the two Boolean signers return False on success.
''' </summary>
Public Class ClsZALDALIX
    ''' <summary>
    ''' Set to 1 by the constructors once the configuration has been read, and back to zero by
    ''' Close. Close runs its release steps only while it is nonzero, and Reinit copies a fresh
    ''' instance's value into GblClsZALDALIX.
    ''' </summary>
    Public p As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' Selects which of this client's own certificates ZaldaLix_GetCertificate returns.
    ''' </summary>
    Public Enum TypeCertificat
        AUTH = 0
        SIG = 1
        ENCR = 3
    End Enum
    ''' <summary>
    ''' Status of the last operation, with 0 meaning success. The constructors leave a nonzero value
    ''' here and let callers such as Reinit test it after construction.
    ''' ZaldaLix_GenerateBankPubKeyDigest returns Nothing whenever it is nonzero.
    ''' </summary>
    Public cr As Integer = 0
    ''' <summary>
    ''' Readable text of the last failure, set together with cr and passed on to
    ''' GestionExceptionEBICS.
    ''' </summary>
    Public LastError As String = ""
    ''' <summary>
    ''' Password gathered by the signature-mode constructor; the usage constructor keeps its
    ''' password in a local variable instead.
    ''' </summary>
    Private pPassword As String = ""
    ''' <summary>
    ''' Number of wrong password or PIN attempts allowed before the constructors report code 103.
    ''' </summary>
    Public Const MAXRETRY As Integer = 3
    ''' <summary>
    ''' Parsed from the three certificate config strings by Read_Certificate_Config. The signing,
    ''' certificate and decryption methods read Type_Certificat, Path_Certificat or Certificate from
    ''' these, so one of the configuring constructors must run first.
    ''' </summary>
    Public Params_Sign As Classes_Teletransmission_EBICS.CLSParamCertificat
    Public Params_Auth As Classes_Teletransmission_EBICS.CLSParamCertificat
    Public Params_Encr As Classes_Teletransmission_EBICS.CLSParamCertificat
    Private lgCertA As Integer = 0
    Private lgCertE As Integer = 0
    Private lgCertS As Integer = 0
    Public lgExp As Integer = 0
    Public lgModulo As Integer = 0
    ''' <summary>
    ''' AES transaction key and IV as 16-byte buffers. EbicsGenerateEncryptionKeyByCert replaces
    ''' them when sending and the DeChiffrement methods when receiving, and Chiffrement_AES and the
    ''' decryptors then read them from here.
    ''' </summary>
    Public ClearKey() As Byte = New Byte(15) {}
    Public ClearIV() As Byte = New Byte(15) {}
    ''' <summary>
    ''' Output of Chiffrement_AES, sized exactly to the ciphertext, with lgEncryptedData holding its
    ''' length.
    ''' </summary>
    Public EncryptedData() As Byte
    Public lgClearData As Integer = 0
    Public lgEncryptedData As Integer = 0
    Public lgEncryptedKey As Integer = 0
    Public lgClearKey As Integer = 0
    Public lgClearIV As Integer = 0
    ''' <summary>
    ''' Output of the in-memory DeChiffrement methods, trimmed to the plaintext length that
    ''' lgClearData also records.
    ''' </summary>
    Public ClearData() As Byte
    ''' <summary>
    ''' Hash, Signature and EncryptedKey, each with its lg length, are output slots overwritten by
    ''' every hashing, signing or key-wrapping call on this instance.
    ''' </summary>
    Public lgHash As Integer = 0
    Public lgPadded As Integer = 0
    Public lgSignature As Integer = 0
    Public lgAnswer As Integer = 0
    Public Signature() As Byte
    Public Hash() As Byte
    Public EncryptedKey() As Byte

    ''' <summary>
    ''' Prepares the instance for one usage and obtains the certificate password, trying these
    ''' sources in order. A CAPI certificate needs none. Next comes an entry already in
    ''' gListeClsPassword, then the profile's stored database password, then an interactive prompt.
    ''' IsPasswordOK then checks it, allowing up to MAXRETRY attempts. Any exception is caught at
    ''' the end and left in cr, so callers check cr instead of waiting for an exception.
    ''' </summary>
    Public Sub New(Operation As Communication.TOperation,
                   Usage As String,
                   Optional CheckAllPassword As Boolean = False)
        Dim profilName As String
        Dim Retour As Integer
        Dim password As String
        Dim CharStar As String
        Dim myCLSPasswordObject As Classes_Teletransmission_EBICS.CLSPassword
        Dim blnMemoPassword As String = Nothing

        profilName = Operation.ClsEBICS.Profil

        password = ""
        Try

            Dim SecConfig As String
            ' This must run first. It fills Params_Sign, Params_Auth and Params_Encr, which the
            ' CAPI test just below reads, and it reports a missing key file or hardware
            ' certificate for Usage through GestionExceptionEBICS.
            SecConfig = Read_Certificate_Config(Operation.ClsEBICS, Usage)
            p = 1

            If p = 0 Then Throw New Exception("Error Initialising security component") 'Attention l'erreur est saisie en dur

            CharStar = "ZALDALIX_EBICS"
            cr = 0
            If cr <> 0 Then
                GestionExceptionEBICS(cr, "")
            End If
            cr = 0
            If cr <> 0 Then
                GestionExceptionEBICS(cr, "")
            End If

            Dim CompteurEssaie As Integer
            ' A CAPI certificate sits in the Windows store and needs no password here. The marker
            ' value makes the database and prompt steps see a non-empty password, so both are
            ' skipped, and the marker is turned back into an empty string before the check. Trace:
            ' CAPI gives the marker, both steps are skipped, and IsPasswordOK receives an empty
            ' password.
            If Params_Sign.Type_Certificat = "CAPI" Then
                password = "FEINTE_PASSWORD_A_BLANC"
            ElseIf password = "" Then
                If gListeClsPassword IsNot Nothing Then
                    ' The cache is matched on the profile name and the signature config even when
                    ' Usage is AUTH or ENC, because a SIG construction caches the same password
                    ' for all three configs. The first match wins, so an older entry outranks
                    ' entries appended later. A cached empty password becomes the marker so that
                    ' the database and prompt steps are skipped.
                    For Each CLSPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                        If profilName = CLSPassword.profil Then
                            If Operation.ClsEBICS.Config_Cert_Sign = CLSPassword.CertificateConfig Then
                                password = CLSPassword.password
                                If password = "" Then password = "FEINTE_PASSWORD_A_BLANC"
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If

            If password = "" Then
                ' Looks up the stored password for this user and partner on the server identified
                ' by host id and URL. Single quotes in each value are doubled so the value stays
                ' inside its SQL literal.
                Dim SQLPassword As String = "SELECT MOT_DE_PASSE FROM SERV_EBICS_PROFIL WHERE USERID ='" & Replace(Operation.ClsEBICS.UserId, "'", "''") & _
                                "' AND PARTNERID ='" & Replace(Operation.ClsEBICS.PartnerId, "'", "''") & _
                                "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(Operation.ClsEBICS.HostId, "'", "''") & _
                                    "' AND URL = '" & Replace(Operation.ClsEBICS.URL, "'", "''") & "');"
                ' Only the first returned row is used, and a DBNull value is treated as nothing
                ' stored.
                Dim rsTemp As DataTable = BaseDeDonnees.RecupererDonneesBase(SQLPassword, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule(), True, Nothing, -1, Nothing, Nothing)
                If rsTemp.Rows.Count > 0 Then
                    If Not rsTemp.Rows(0).Item("MOT_DE_PASSE") Is DBNull.Value Then
                        ' A stored value is copied onto the EBICS object whenever it is present.
                        ' It is used without asking only in automatic mode, when GMode_Depuis_TSS
                        ' is set, or when the INI key VALIDATION_AUTOMATIQUE_MDP reads TRUE;
                        ' otherwise the user is still prompted.
                        Operation.ClsEBICS.Password = rsTemp.Rows(0).Item("MOT_DE_PASSE")
                        If General.GMode_automatique OrElse General.GMode_Depuis_TSS OrElse General.LireFichierINI(General.IniFile, "GENERAL", "VALIDATION_AUTOMATIQUE_MDP", "").ToUpper = "TRUE" Then
                            password = rsTemp.Rows(0).Item("MOT_DE_PASSE")
                        End If
                    End If
                End If
            End If

            ' Reset once, before the retry label, so the count carries across each return to the
            ' prompt.
            CompteurEssaie = 0
            If password = "" Then
redemandeMDP:
                ' Handshake with the UI side. The flag is raised, ReportProgress(-2) asks the
                ' background worker's UI thread to show the password form, and this thread polls
                ' every 100 ms until that side clears gBlnAttenteForm. The form's result is read
                ' only after the flag drops, which is why the flag must be set before the report.
                General.FrmDialogCommunication.gBlnAttenteForm = True
                General.FrmDialogCommunication.bgwCommunication.ReportProgress(-2, Operation.ClsEBICS)
                While General.FrmDialogCommunication.gBlnAttenteForm
                    Threading.Thread.Sleep(100)
                End While
                ' OK keeps the typed password and the user's remember choice, a string later
                ' compared with "True" and "False". Any other result is treated as a user cancel
                ' and reported with code 100001.
                If General.FrmDialogCommunication.MyFormPassword.DialogResult = DialogResult.OK Then
                    blnMemoPassword = General.FrmDialogCommunication.MyFormPassword.blnMemoPassword
                    password = General.FrmDialogCommunication.MyFormPassword.Password_Form
                    If password Is Nothing Then password = ""
                Else
                    LastError = TurboDLL.General.Traduire("Annulation Utilisateur")
                    GestionExceptionEBICS(100001, TurboDLL.General.Traduire("Annulation Utilisateur"))
                End If
            End If

            ' Converts the marker back to an empty password before the password is verified.
            If password = "FEINTE_PASSWORD_A_BLANC" Then
                password = ""
            End If
            ' IsPasswordOK tests the password against the certificate for Usage. A failure enters
            ' the Select with code 4 and is handled as a wrong password.
            If Not IsPasswordOK(Usage, Operation.ClsEBICS, password) Then
                Dim crPassword As Integer = 4
                Select Case crPassword
                    Case 4, 103
                        'on efface les mots de passe en base
                        Dim SQLDeletePassword As String = "UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = '' WHERE USERID ='" & Replace(Operation.ClsEBICS.UserId, "'", "''") & _
                                                                                    "' AND PARTNERID ='" & Replace(Operation.ClsEBICS.PartnerId, "'", "''") & _
                                                                                    "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(Operation.ClsEBICS.HostId, "'", "''") & _
                                                                                                            "' AND URL = '" & Replace(Operation.ClsEBICS.URL, "'", "''") & "');"
                        ' Blanks the remembered password for this user, so a wrong stored value is
                        ' not offered automatically on the next attempt or the next run.
                        Dim rsTemp As DataTable = BaseDeDonnees.RecupererDonneesBase(SQLDeletePassword, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule(), True, Nothing, -1, Nothing, Nothing)

                        ' Worked case with MAXRETRY = 3. The first and second failures show "essai
                        ' 1/3" and "essai 2/3", reset cr to 0 and jump back to the prompt. The
                        ' third failure sets CompteurEssaie to 3 and reports code 103.
                        CompteurEssaie = CompteurEssaie + 1
                        Dim ClsModalMsgBox As New ClsModalMsgBox("Mot de passe erroné", "Mot de passe erroné (essai " & CompteurEssaie & "/" & MAXRETRY & ")", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        General.FrmDialogCommunication.ShowModalMsgBoxDialog(ClsModalMsgBox)
                        While General.FrmDialogCommunication.gBlnAttenteForm
                            Threading.Thread.Sleep(100)
                        End While
                        LastError = "Mot de passe erroné"
                        cr = 103
                        If CompteurEssaie >= MAXRETRY Then
                            GestionExceptionEBICS(cr, LastError)
                        Else
                            cr = 0
                            GoTo redemandeMDP
                        End If
                    Case Else
                        GestionExceptionEBICS(crPassword, crEaseIttoString(crPassword))
                End Select
            Else
                If cr = 0 Then
                    'on cherche si tous les mots concordent
                    If CheckAllPassword Then
                        If Not blnCheckPasswordCertificates(Operation.ClsEBICS.Config_Cert_Auth, password) Then
                            Dim ClsModalMsgBox As New ClsModalMsgBox("Incohérence des mots de passe", "Les mots de passe de signature et d'authentification ne sont pas identiques. " & vbCrLf & "Voulez-vous procéder à la synchronisation des mots de passe ? ", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                            General.FrmDialogCommunication.ShowModalMsgBoxDialog(ClsModalMsgBox)
                            While General.FrmDialogCommunication.gBlnAttenteForm
                                Threading.Thread.Sleep(100)
                            End While
                            If ClsModalMsgBox.DialogResult = Windows.Forms.DialogResult.Yes Then
                                Dim ClsModalFormulaire As New ClsModalForm(ClsModalForm.Type_Form.TypeFormSynchronisationMotDePasse, Operation.ClsEBICS, password, General.FrmDialogCommunication)
                                Retour = ClsModalFormulaire.ShowDialog
                                If Retour <> System.Windows.Forms.DialogResult.OK Then
                                    LastError = "Le mot de passe du certificat d'authentification n'est pas cohérent avec le mot de passe du certificat de signature."
                                    GestionExceptionEBICS(99999, LastError)
                                End If
                            Else
                                LastError = "Le mot de passe du certificat d'authentification n'est pas cohérent avec le mot de passe du certificat de signature."
                                GestionExceptionEBICS(99999, LastError)
                            End If
                        End If
                        If Not blnCheckPasswordCertificates(Operation.ClsEBICS.Config_Cert_encr, password) Then
                            Dim ClsModalMsgBox As New ClsModalMsgBox("Incohérence des mots de passe", "Les mots de passe de signature et de chiffrement ne sont pas identiques. " & vbCrLf & "Voulez-vous procéder à la synchronisation des mots de passe ? ", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                            General.FrmDialogCommunication.ShowModalMsgBoxDialog(ClsModalMsgBox)
                            While General.FrmDialogCommunication.gBlnAttenteForm
                                Threading.Thread.Sleep(100)
                            End While
                            If ClsModalMsgBox.DialogResult = Windows.Forms.DialogResult.Yes Then
                                Dim ClsModalFormulaire As New ClsModalForm(ClsModalForm.Type_Form.TypeFormSynchronisationMotDePasse, Operation.ClsEBICS, password, General.FrmDialogCommunication)
                                Retour = ClsModalFormulaire.ShowDialog
                                If Retour <> System.Windows.Forms.DialogResult.OK Then
                                    LastError = "Le mot de passe du certificat de chiffrement n'est pas cohérent avec le mot de passe du certificat de signature."
                                    GestionExceptionEBICS(99999, LastError)
                                End If
                            Else
                                LastError = "Le mot de passe du certificat de chiffrement n'est pas cohérent avec le mot de passe du certificat de signature."
                                GestionExceptionEBICS(99999, LastError)
                            End If
                        End If
                    End If

                    ' Only a signature construction caches and persists the password. The same
                    ' password is recorded for the signature, authentication and encryption
                    ' configs, because the signing, certificate and decryption helpers look it up
                    ' by certificate path. Entries are appended without removing older ones.
                    If Usage = "SIG" Then
                        myCLSPasswordObject = New Classes_Teletransmission_EBICS.CLSPassword
                        myCLSPasswordObject.password = password
                        myCLSPasswordObject.profil = profilName
                        myCLSPasswordObject.CertificateConfig = Operation.ClsEBICS.Config_Cert_Sign
                        gListeClsPassword.Add(myCLSPasswordObject)

                        'on met à jour le mot de passe de l'autre certificat s'il n'est pas renseigné
                        myCLSPasswordObject = New Classes_Teletransmission_EBICS.CLSPassword
                        myCLSPasswordObject.password = password
                        myCLSPasswordObject.profil = profilName
                        myCLSPasswordObject.CertificateConfig = Operation.ClsEBICS.Config_Cert_Auth
                        gListeClsPassword.Add(myCLSPasswordObject)

                        myCLSPasswordObject = New Classes_Teletransmission_EBICS.CLSPassword
                        myCLSPasswordObject.password = password
                        myCLSPasswordObject.profil = profilName
                        myCLSPasswordObject.CertificateConfig = Operation.ClsEBICS.Config_Cert_Sign
                        myCLSPasswordObject.CertificateConfig = Operation.ClsEBICS.Config_Cert_encr
                        gListeClsPassword.Add(myCLSPasswordObject)

                        'on met à jour le mot de passe en base
                        If blnMemoPassword = "True" Then
                            If password = "" Then password = "FEINTE_PASSWORD_A_BLANC"
                            ' This update matches rows by the three certificate configs rather
                            ' than by user and partner, so every profile row that shares those
                            ' configs receives the password.
                            Dim SQLPassword As String = "UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = '" & Replace(password, "'", "''") & _
                                "' WHERE CERT_SIGN_CONFIG = '" & Replace(Operation.ClsEBICS.Config_Cert_Sign, "'", "''") & _
                                "' AND CERT_ENCR_CONFIG = '" & Replace(Operation.ClsEBICS.Config_Cert_encr, "'", "''") & _
                                "' AND CERT_AUTH_CONFIG = '" & Replace(Operation.ClsEBICS.Config_Cert_Auth, "'", "''") & "';"
                            Dim ReponseQuery As Integer = 0
                            ' Sends the statement through BaseDeDonnees when glstBddSql lists the
                            ' transmission module's database, and through General.ExecuterRequete
                            ' otherwise.
                            If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD())) Then
                                ReponseQuery = BaseDeDonnees.ExecuterRequete(SQLPassword, Acces_Donnees.ListeModule.ModuleTransmission.BDD(), True, Nothing, True, -1, Nothing)
                            Else
                                ReponseQuery = General.ExecuterRequete(SQLPassword, "")
                            End If
                        ElseIf blnMemoPassword = "False" Then
                            ' "False" means the user chose not to remember the password, so any
                            ' password stored for these configs is blanked.
                            Dim SQLPassword As String = "UPDATE SERV_EBICS_PROFIL SET MOT_DE_PASSE = '' WHERE CERT_SIGN_CONFIG = '" & Replace(Operation.ClsEBICS.Config_Cert_Sign, "'", "''") & _
                                "' AND CERT_ENCR_CONFIG = '" & Replace(Operation.ClsEBICS.Config_Cert_encr, "'", "''") & _
                                "' AND CERT_AUTH_CONFIG = '" & Replace(Operation.ClsEBICS.Config_Cert_Auth, "'", "''") & "';"
                            Dim ReponseQuery As Integer = 0
                            If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD())) Then
                                ReponseQuery = BaseDeDonnees.ExecuterRequete(SQLPassword, Acces_Donnees.ListeModule.ModuleTransmission.BDD(), True, Nothing, True, -1, Nothing)
                            Else
                                ReponseQuery = General.ExecuterRequete(SQLPassword, "")
                            End If
                        End If
                    End If
                End If
            End If

            'il y a un password correct donc on le garde en mémoire
            cr = 0
            If cr <> 0 Then
                GestionExceptionEBICS(cr, "")
            End If
        Catch ex As Exception
            Dim strLogException As String = ex.Message
            GestionLogs.Ecrit_Log_Exception(strLogException)
            TurboDLL.General.AddErreurSev2ToLog("Problème accès au certificat. (cr=" & cr & ") " & ex.Message & " -- " & ex.StackTrace)
            If cr = 0 Then
                cr = 61099
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Signature-only construction driven by the signing form. It loads the SIG settings, fills
    ''' pPassword from gListeClsPassword or from a prompt on GFrmSignature, and verifies a PKCS11
    ''' PIN with up to MAXRETRY tries. It then appends the password to gListeClsPassword for the
    ''' signature config. As in the other constructor, failures are caught and left in cr.
    ''' </summary>
    Public Sub New(Operation As Communication.TOperation,
                   Mode_Signature As Boolean)
        Dim profilName As String
        Dim CharStar As String
        Dim myCLSPasswordObject As Classes_Teletransmission_EBICS.CLSPassword

        profilName = Operation.ClsEBICS.Profil

        Try

            Dim SecConfig As String
            SecConfig = Read_Certificate_Config(Operation.ClsEBICS, "SIG")
            p = 1

            If p = 0 Then Throw New Exception("Error Initialising security component") 'Attention l'erreur est saisie en dur

            CharStar = "ZALDALIX_EBICS"
            cr = 0
            If cr <> 0 Then
                GestionExceptionEBICS(cr, "")
            End If
            cr = 0
            If cr <> 0 Then
                GestionExceptionEBICS(cr, "")
            End If

            Dim CompteurEssaie As Integer = 0
            ' pPassword is empty on a new instance, so the cache is searched. A hit jumps past the
            ' prompt straight to the PIN handling, and an empty cached password travels as the
            ' marker.
            If pPassword = "" Then
                If gListeClsPassword IsNot Nothing Then
                    For Each CLSPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                        If profilName = CLSPassword.profil Then
                            If Operation.ClsEBICS.Config_Cert_Sign = CLSPassword.CertificateConfig Then
                                pPassword = CLSPassword.password
                                If pPassword = "" Then pPassword = "FEINTE_PASSWORD_A_BLANC"
                                GoTo LecturePasswordOK
                            End If
                        End If
                    Next
                End If
            End If
            ' A CAPI certificate with nothing cached returns here, before any prompt and without
            ' adding a cache entry.
            If Params_Sign.Type_Certificat = "CAPI" Then Exit Sub
redemandeMDP:
            ' The same wait handshake as the other constructor, but through GFrmSignature with
            ' progress code -4.
            General.GFrmSignature.gBlnAttenteForm = True
            General.GFrmSignature.BgwSign.ReportProgress(-4, Operation.ClsEBICS)
            While General.GFrmSignature.gBlnAttenteForm
                Threading.Thread.Sleep(100)
            End While
            If General.GFrmSignature.MyFormPassword.DialogResult = DialogResult.OK Then
                pPassword = General.GFrmSignature.MyFormPassword.Password_Form
                If pPassword Is Nothing Then pPassword = ""
            Else
                LastError = TurboDLL.General.Traduire("Annulation Utilisateur")
                GestionExceptionEBICS(100001, TurboDLL.General.Traduire("Annulation Utilisateur"))
            End If
LecturePasswordOK:
            If pPassword = "FEINTE_PASSWORD_A_BLANC" Then pPassword = ""
            ' Nothing is verified here for PKCS12; a wrong password only shows up when a signing
            ' method opens the key file.
            If Params_Sign.Type_Certificat = "PKCS12" Then

            ElseIf Params_Sign.Type_Certificat = "PKCS11" Then

                Dim CertLocation As String = String.Empty

                ' CertLocation comes back non-empty when the helper hit a problem. With no
                ' certificates found that is fatal; with some found it is only logged.
                Dim listeCertsPKCS11 As List(Of CertPKCS11) = PKCS11Helper.GetListeAllCertificats(CertLocation)

                'On vérifie si une erreur bloquante s'est produite (certificats PKCS11 non trouvé par ex)
                If Not String.IsNullOrEmpty(CertLocation) AndAlso listeCertsPKCS11.Count = 0 Then Throw New Exception($"Erreur lors de la récupération des certificats PKCS11 : {CertLocation}")

                'Si aucune erreur bloquante mais on a eu un warning, alors on stocke dans les logs, s'il n'y a pas de certificats on bloque sur le bloqueur supérieur
                If Not String.IsNullOrEmpty(CertLocation) Then TurboDLL.General.AddErreurSev2ToLog($"GetListeAllCertificats > Erreur non bloquante : {CertLocation}")

                Dim CertPKCS11Stocke As CertPKCS11 = Nothing

                ' Takes the first token certificate whose RawData equals the configured
                ' Params_Sign.Certificate value; no match is fatal.
                For Each certEnModuleContactSmartCard As CertPKCS11 In listeCertsPKCS11

                    If certEnModuleContactSmartCard.RawData.Equals(Params_Sign.Certificate) Then
                        CertPKCS11Stocke = certEnModuleContactSmartCard
                        Exit For
                    End If
                Next

                If CertPKCS11Stocke Is Nothing Then Throw New Exception($"Le certificat {Microsoft.VisualBasic.Left(Params_Sign.Certificate, 50)}... est introuvable")

                Dim boolWrongPin As Boolean = False
                ' Tests the PIN against the token module named by CheminDLL. A wrong PIN uses the
                ' same count as the password path: tries 1 and 2 go back to the prompt, and try 3
                ' reports code 103.
                Dim isPinCorrect As Boolean = PKCS11Helper.isCodePinCorrect(CertPKCS11Stocke.CheminDLL, pPassword, CertPKCS11Stocke.RawData, boolWrongPin)
                If Not isPinCorrect Then
                    CompteurEssaie = CompteurEssaie + 1
                    Dim ClsModalMsgBox As New ClsModalMsgBox("Mot de passe erroné", "Mot de passe erroné (essai " & CompteurEssaie & "/" & MAXRETRY & ")", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    General.GFrmSignature.ShowModalMsgBoxDialog(ClsModalMsgBox)
                    While General.GFrmSignature.gBlnAttenteForm
                        Threading.Thread.Sleep(100)
                    End While
                    LastError = "Mot de passe erroné"
                    cr = 103
                    If CompteurEssaie >= MAXRETRY Then
                        GestionExceptionEBICS(cr, LastError)
                    Else
                        cr = 0
                        GoTo redemandeMDP
                    End If
                Else
                    cr = 0
                End If

            End If
            If cr <> 0 Then
                Dim crPassword As Integer = 0
                Select Case crPassword
                    Case 4, 103
                        'Si mot de passe incorrect, demande du mot de passe de l'utilisateur et nouvelle tentative
                        CompteurEssaie = CompteurEssaie + 1
                        Dim ClsModalMsgBox As New ClsModalMsgBox("Mot de passe erroné", "Mot de passe erroné (essai " & CompteurEssaie & "/" & MAXRETRY & ")", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        General.GFrmSignature.ShowModalMsgBoxDialog(ClsModalMsgBox)
                        While General.GFrmSignature.gBlnAttenteForm
                            Threading.Thread.Sleep(100)
                        End While
                        LastError = "Mot de passe erroné"
                        cr = 103
                        If CompteurEssaie >= MAXRETRY Then
                            GestionExceptionEBICS(cr, LastError)
                        Else
                            cr = 0
                            GoTo redemandeMDP
                        End If

                    Case Else
                        GestionExceptionEBICS(crPassword, LastError)
                End Select
            End If
            ' Records the verified password for the signature config, so later signing calls in
            ' this session find it without prompting.
            myCLSPasswordObject = New Classes_Teletransmission_EBICS.CLSPassword
            myCLSPasswordObject.password = pPassword
            myCLSPasswordObject.profil = profilName
            myCLSPasswordObject.CertificateConfig = Operation.ClsEBICS.Config_Cert_Sign
            gListeClsPassword.Add(myCLSPasswordObject)
            cr = 0
            If cr <> 0 Then
                GestionExceptionEBICS(cr, "")
            End If

        Catch ex As Exception
            ' Logs the failure and makes sure cr is nonzero for the caller.
            TurboDLL.General.AddErreurSev2ToLog("Problème accès au certificat. (cr=" & cr & ")" & ex.Message & " -- " & ex.StackTrace)
            Dim strLogException As String = ex.Message
            GestionLogs.Ecrit_Log_Exception(strLogException)
            If cr = 0 Then
                cr = 61099
            End If

            Try

            Catch ex2 As Exception
                TurboDLL.General.AddErreurSev2ToLog("Problème accès au certificat. 2)" & ex2.Message & " -- " & ex2.StackTrace)
                LastError = ex.Message
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Bare instance with no certificate settings loaded. It is enough for key generation, as
    ''' Generation_Certificat_X509 uses it, but not for signing or decryption, which read
    ''' Params_Sign, Params_Auth or Params_Encr.
    ''' </summary>
    Public Sub New()
        p = 1
    End Sub

    ''' <summary>
    ''' Rebuilds the security context. It closes this instance, constructs a new one for Usage
    ''' without the cross-certificate password check, and reports the new instance's cr if nonzero.
    ''' Only p is then copied into the shared GblClsZALDALIX; its parameters and output fields stay
    ''' as they were.
    ''' </summary>
    Public Sub Reinit(ByRef MyClsTeletransmissionEBICS As Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS, Usage As String)
        Dim MyZaldaLixGBL As ClsZALDALIX
        Close()
        MyZaldaLixGBL = New ClsZALDALIX(MyClsTeletransmissionEBICS.Operation, Usage, False)
        If MyZaldaLixGBL.cr <> 0 Then
            GestionExceptionEBICS(MyZaldaLixGBL.cr, MyZaldaLixGBL.LastError)
        End If
        GblClsZALDALIX.p = MyZaldaLixGBL.p

    End Sub

    ''' <summary>
    ''' Builds a random string of Longueur characters. Each non-zero random byte indexes the
    ''' 22-character list modulo its length, and the result is upper-cased, so only 0-9 and A-F
    ''' appear. Example: byte 25 gives 25 Mod 22 = 3, the character "d", and output "D". A Longueur
    ''' of 0 gives an empty string.
    ''' </summary>
    Public Function Generate_Nonce(Optional ByVal Longueur As Integer = 32) As String


        Dim lstCharacters() As Char = "abcdefABCDEF1234567890".ToCharArray
        Dim OneByte(0) As Byte
        Dim e As New System.Security.Cryptography.RNGCryptoServiceProvider

        e.GetNonZeroBytes(OneByte)
        ' The one-byte draw above is discarded; this resize creates the real buffer of Longueur
        ' bytes that the second draw fills.
        ReDim OneByte(Longueur - 1)
        e.GetNonZeroBytes(OneByte)
        Dim sb As New System.Text.StringBuilder(Longueur)

        For Each b As Byte In OneByte
            sb.Append(lstCharacters(b Mod (lstCharacters.Length)))
        Next
        Return sb.ToString.ToUpper
    End Function


    ''' <summary>
    ''' Release step. While p is set it resets cr, then clears p and returns cr. With p already
    ''' zero, cr is returned unchanged.
    ''' </summary>
    Public Function Close() As Integer
        Try
            If p <> IntPtr.Zero Then
                Try
                    cr = 0

                Catch ex As Exception

                End Try
                Try
                    cr = 0

                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
        End Try
        p = 0
        Return cr
    End Function

    ''' <summary>
    ''' Creates up to three self-signed PKCS#12 files for signature, encryption and authentication,
    ''' each protected by password. An empty path is skipped, a missing folder is created, and an
    ''' existing file is never overwritten. The value returned is the status of the last generation
    ''' attempted.
    ''' </summary>
    Public Function ZaldaLix_Generate_Certificate(ByVal Profil As String,
                                                ByVal KeyPathCertSign As String,
                                                ByVal KeyPathCertEncr As String,
                                                ByVal KeyPathCertAuth As String,
                                                Optional ByVal password As String = "") As Integer
        Dim CR_Local As Integer = 0

        ' The profile goes into the certificate subject and friendly name, so accents are replaced
        ' first. Then every character other than letters, digits, space and underscore is removed.
        ' Example: "AB-C/1" becomes "ABC1".
        Profil = Crypto.ReplaceAccent(Profil)
        'Pour conserver sur le nom du bloc sur le nom ni le numero de serie, ni le profil
        Profil = Regex.Replace(Profil, "[^0-9a-zA-Z _]+?", "")
        '1. Generation d'un nombre aléatoire
        Randomize()

        If KeyPathCertSign <> "" Then
            If Not Directory.Exists(Path.GetDirectoryName(KeyPathCertSign)) Then
                Directory.CreateDirectory(Path.GetDirectoryName(KeyPathCertSign))
            End If

            If Not File.Exists(KeyPathCertSign) Then
                ' Each file gets a 2048-bit key, a five-year validity and a subject under
                ' C=FR,O=EBICS,OU=TRANSPORT. The SIGN, ENCR or AUTH suffix on the friendly name
                ' and the key-usage value in the last argument differ per certificate.
                CR_Local = EbicsGenerateSelfPK12(5, 2048, KeyPathCertSign, password, "C=FR,O=EBICS,OU=TRANSPORT,CN=" & Profil, Profil & "SIGN", &H40)
            End If
        End If

        If KeyPathCertEncr <> "" Then
            If Not Directory.Exists(Path.GetDirectoryName(KeyPathCertEncr)) Then
                Directory.CreateDirectory(Path.GetDirectoryName(KeyPathCertEncr))
            End If

            If Not File.Exists(KeyPathCertEncr) Then
                CR_Local = EbicsGenerateSelfPK12(5, 2048, KeyPathCertEncr, password, "C=FR,O=EBICS,OU=TRANSPORT,CN=" & Profil, Profil & "ENCR", &H20)
            End If
        End If

        If KeyPathCertAuth <> "" Then
            If Not Directory.Exists(Path.GetDirectoryName(KeyPathCertAuth)) Then
                Directory.CreateDirectory(Path.GetDirectoryName(KeyPathCertAuth))
            End If

            If Not File.Exists(KeyPathCertAuth) Then
                CR_Local = EbicsGenerateSelfPK12(5, 2048, KeyPathCertAuth, password, "C=FR,O=EBICS,OU=TRANSPORT,CN=" & Profil, Profil & "AUTH", &H80)
            End If
        End If

        ZaldaLix_Generate_Certificate = CR_Local


    End Function

    ''' <summary>
    ''' Generates an RSA key of pubKeyLength bits with .NET and converts it to BouncyCastle form. It
    ''' issues a self-signed X.509 v3 certificate signed with SHA-256 and RSA, then writes key and
    ''' certificate as a PKCS#12 file at KeyPathCertSign under password and FriendlyName. Returns 0,
    ''' or 61099 (also stored in cr) when any step fails, including the file write.
    ''' </summary>
    Public Function EbicsGenerateSelfPK12(ByVal years As Integer,
                                           ByVal pubKeyLength As Integer,
                                           ByVal KeyPathCertSign As String,
                                           ByVal password As String,
                                           ByVal CommonName As String,
                                           ByVal FriendlyName As String,
                                           ByVal keyUsagePP As Integer) As Integer

        Dim CR_Local As Integer
        Dim KeyPair As AsymmetricCipherKeyPair = Nothing
        Dim newKeyPair As RSACryptoServiceProvider = Nothing
        Dim pvkCipherBytes As RSAParameters = New RSAParameters()


        Dim CertificateGenerator As New X509V3CertificateGenerator()

        Try

            newKeyPair = New RSACryptoServiceProvider(pubKeyLength)
            pvkCipherBytes = newKeyPair.ExportParameters(True)
            KeyPair = DotNetUtilities.GetRsaKeyPair(pvkCipherBytes)
            Dim publicKey As AsymmetricKeyParameter = KeyPair.Public
            Dim privateKey As AsymmetricKeyParameter = CType(KeyPair.Private, RsaPrivateCrtKeyParameters)
            Dim certificate As Org.BouncyCastle.X509.X509Certificate = Nothing
            Dim randomGenerator As New CryptoApiRandomGenerator()
            Dim random As New SecureRandom(randomGenerator)
            ' Serial number drawn at random between 1 and Long.MaxValue, so it is positive and
            ' fits in 64 bits.
            Dim randomSerialNumber As BigInteger = Org.BouncyCastle.Utilities.BigIntegers.CreateRandomInRange(BigInteger.One, BigInteger.ValueOf(Long.MaxValue), random)

            With CertificateGenerator
                .SetSerialNumber(randomSerialNumber)
                .SetSubjectDN(New X509Name(CommonName))
                ' Subject and issuer are the same name, which makes the certificate self-signed.
                .SetIssuerDN(New X509Name(CommonName))
                ' Validity starts one day back, so peers whose clock runs up to a day behind
                ' already accept it. It ends one day before the years-th anniversary of creation.
                .SetNotAfter(DateTime.Now.AddYears(years).AddDays(-1))
                .SetNotBefore(DateTime.Now.AddDays(-1))
                .SetPublicKey(publicKey)

                ' The key-usage extension, marked critical, is added only for the three values
                ' handled here; any other value leaves the certificate without one.
                Select Case keyUsagePP
                    Case &H80
                        .AddExtension(X509Extensions.KeyUsage, True, New KeyUsage(&H80))
                    Case &H20
                        .AddExtension(X509Extensions.KeyUsage, True, New KeyUsage(&H20))
                    Case &H40
                        .AddExtension(X509Extensions.KeyUsage, True, New KeyUsage(&H40))
                End Select

                Dim signatureFactory As New Asn1SignatureFactory("SHA256WithRSA", privateKey, random)
                certificate = .Generate(signatureFactory)
            End With

            ' Re-reads the private key through its PKCS#8 and then PKCS#1 encodings to get a full
            ' CRT parameter set for the PKCS#12 key entry.
            Dim p8Ai As Org.BouncyCastle.Asn1.Pkcs.PrivateKeyInfo = PrivateKeyInfoFactory.CreatePrivateKeyInfo(privateKey)

            Dim seq As Asn1Sequence = DirectCast(Asn1Object.FromByteArray(p8Ai.ParsePrivateKey().GetDerEncoded()), Asn1Sequence)
            Dim privatekeystruct As RsaPrivateKeyStructure = RsaPrivateKeyStructure.GetInstance(seq)
            Dim rsaPrivateParams As New RsaPrivateCrtKeyParameters(privatekeystruct.Modulus, privatekeystruct.PublicExponent, privatekeystruct.PrivateExponent, privatekeystruct.Prime1, privatekeystruct.Prime2, privatekeystruct.Exponent1, privatekeystruct.Exponent2, privatekeystruct.Coefficient)

            Dim CertificatPfx As New Pkcs12Store()
            ' The single entry is stored under FriendlyName with a one-certificate chain, and Save
            ' encrypts the store with the password's characters.
            CertificatPfx.SetKeyEntry(FriendlyName, New AsymmetricKeyEntry(rsaPrivateParams), {New X509CertificateEntry(certificate)})
            Dim FluxPfx As New MemoryStream()
            CertificatPfx.Save(FluxPfx, password.ToCharArray(), random)
            Dim pfxBytes As Byte() = FluxPfx.ToArray()

            Try
                File.WriteAllBytes(KeyPathCertSign, pfxBytes)
            Catch ex As Exception
                ' A write failure is rethrown with the target path. It then lands in the outer
                ' handler, so it also returns 61099.
                Throw New Exception(String.Format("Le certificat PKCS12 a bien été créé, mais il était impossible d'écrire le fichier de certificat sur le chemin '{0}' : {1} {2}", KeyPathCertSign, ex.Message, ex.StackTrace))
            End Try
        Catch ex As Exception
            cr = 61099
            CR_Local = cr
            GestionLogs.Ecrit_Log_Exception("EbicsGenerateSelfPKCS12 > Erreur > " & ex.Message & ex.StackTrace)
        Finally
            KeyPair = Nothing
            CertificateGenerator = Nothing
        End Try
        Return CR_Local
    End Function

    ''' <summary>
    ''' Canonicalises part of an XML document with inclusive C14N without comments and returns the
    ''' result as text. If xPath mentions SignedInfo, the SignedInfo element and its subtree are
    ''' taken. Any other xPath selects every element with authenticate='true' and its subtree,
    ''' whatever else xPath says. Whitespace is preserved on load because it belongs to the signed
    ''' bytes.
    ''' </summary>
    Public Shared Function Ebics_Canonize(ByVal strChaineXML As String, ByVal xPath As String) As String
        Dim XmlDoc As New XmlDocument() With {.PreserveWhitespace = True}
        XmlDoc.LoadXml(strChaineXML)
        Dim strResultat As String = String.Empty
        Dim strPrefixe As String = "ds"
        Dim NsManager As XmlNamespaceManager
        Dim Transformation As System.Security.Cryptography.Xml.XmlDsigC14NTransform
        Dim FluxSortie As MemoryStream
        ' The prefix bound to the signature namespace comes from the first prefixed element met in
        ' document order, and stays "ds" if there is none. Example: if that element is
        ' <sig:SignedInfo>, the query uses "sig".
        If xPath.Contains("SignedInfo") Then
            Using Lecteur As XmlReader = XmlReader.Create(New StringReader(strChaineXML))
                While Lecteur.Read()
                    If Lecteur.IsStartElement() Then
                        If Lecteur.Prefix <> String.Empty Then
                            strPrefixe = Lecteur.Prefix
                            Exit While
                        End If
                    End If
                End While
            End Using
        End If
        NsManager = New XmlNamespaceManager(XmlDoc.NameTable)
        NsManager.AddNamespace(strPrefixe, "http://www.w3.org/2000/09/xmldsig#")
        Transformation = New System.Security.Cryptography.Xml.XmlDsigC14NTransform(False)
        If xPath.Contains("SignedInfo") Then
            ' The union with //@* adds attributes explicitly, because a descendant-or-self node
            ' set holds no attribute nodes and C14N over a node list outputs only the nodes
            ' listed.
            Transformation.LoadInput(XmlDoc.SelectNodes("//" & strPrefixe & ":SignedInfo/descendant-or-self::node()|//" & strPrefixe & ":SignedInfo//@*", NsManager))
        Else
            Dim Noeuds As XmlNodeList = XmlDoc.SelectNodes("//*[@authenticate='true']/descendant-or-self::node()|//*[@authenticate='true']//@*", NsManager)
            Transformation.LoadInput(Noeuds)
        End If
        ' Asking for a Stream returns the canonical bytes, which are read back here as UTF-8, the
        ' encoding C14N produces.
        FluxSortie = CType(Transformation.GetOutput(GetType(Stream)), MemoryStream)
        Using Lecteur As New StreamReader(FluxSortie)
            ' C14N writes carriage returns in text as the &#xD; entity; removing it keeps them out
            ' of the result.
            strResultat = Lecteur.ReadToEnd().Replace("&#xD;", "")
        End Using
        Return strResultat
    End Function

    ''' <summary>
    ''' Builds the authentication signature over the canonical SignedInfo. The canonical text is
    ''' encoded as UTF-8 and signed with the authentication key file, first through .NET and, when
    ''' that reports failure, through BouncyCastle. The Boolean signers return True on failure,
    ''' which CInt turns into -1, so Retour is 0 only on success. Signature, lgSignature, Hash and
    ''' lgHash receive the output.
    ''' </summary>
    Public Function Authenticate_DS_SignedInfo(ByVal strChaineXML As String) As Integer
        Dim Retour As Integer = 0
        Try
            Dim strCanonise As String = Ebics_Canonize(strChaineXML, "//*[name()='ds:SignedInfo']")
            Dim btDonnees As Byte() = Encoding.UTF8.GetBytes(strCanonise)
            Try
                Retour = CInt(Signature_RSA(btDonnees, Params_Auth.Path_Certificat, lgSignature, Signature, lgHash, Hash))
            Catch ex As Exception
                TurboDLL.General.AddErreurSev2ToLog("Erreur du Signature_RSA avec la methode .net, on test avec Bouncy : " & ex.Message)
            End Try
            If Retour <> 0 Then Retour = CInt(Signature_RSA_Bouncy(btDonnees, Params_Auth.Path_Certificat, lgSignature, Signature, lgHash, Hash))
            If Retour <> 0 Then TurboDLL.General.AddErreurSev2ToLog("Erreur lors de la signature RSA")
        Catch ex As Exception
            Retour = 61099
            GestionExceptionEBICS(Retour, "Erreur lors de l'authentification du paquet SignedInfo : " & ex.Message)
        End Try
        Return Retour
    End Function

    ''' <summary>
    ''' Signs the SHA-256 digest of btDataToSign with RSA PKCS#1 v1.5, using the private key of the
    ''' PKCS#12 file at Path_Certificat. The password is taken from the first cached entry whose
    ''' config contains the path, ignoring case, or else from the first cached entry. Returns False
    ''' on success and True after any error, which is logged; Hash receives the digest.
    ''' </summary>
    Public Shared Function Signature_RSA(ByVal btDataToSign As Byte(), ByVal Path_Certificat As String, ByRef lgSignature As Integer, ByRef Signature As Byte(), ByRef lgHash As Integer, ByRef Hash As Byte()) As Boolean
        Dim Certificat As X509Certificate2 = Nothing
        Using RsaProvider As New RSACryptoServiceProvider()
            Try
                Dim blnPasswordTrouve As Boolean = False
                Dim strPassword As String = String.Empty
                Dim strClePriveeXml As String
                Dim HashASigner As Byte()
                For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                    If ObjPassword.CertificateConfig.ToLower().Contains(Path_Certificat.ToLower()) Then
                        strPassword = ObjPassword.password
                        blnPasswordTrouve = True
                        Exit For
                    End If
                Next
                If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
                ' Loaded as exportable so the private key can be exported as XML and imported into
                ' the fresh provider below.
                Certificat = New X509Certificate2(Path_Certificat, strPassword, X509KeyStorageFlags.Exportable)
                If Certificat Is Nothing Then Throw New Exception("Erreur lors de Signature_RSA : le certificat x509 vaut nothing")
                If btDataToSign Is Nothing Then Throw New Exception("Erreur lors de Signature_RSA : le tableau de bytes à signer vaut nothing")
                Using Sha As New SHA256Managed()
                    Hash = Sha.ComputeHash(btDataToSign)
                End Using
                lgHash = Hash.Length
                strClePriveeXml = String.Empty
                Try
                    If Certificat.PrivateKey Is Nothing Then Throw New Exception("Clé privée introuvable")
                    strClePriveeXml = Certificat.PrivateKey.ToXmlString(True)
                Catch ex As Exception
                    Throw New Exception("Erreur lors de la récupération de la clé privée : " & ex.Message)
                End Try
                If TurboDLL.General.IsEmpty(strClePriveeXml, True) Then Throw New Exception("La clé privée récupérée est vide")
                Try
                    RsaProvider.FromXmlString(strClePriveeXml)
                Catch ex As Exception
                    Throw New Exception("Erreur lors de l'application de la clé privée au contexte RSA : " & ex.Message)
                End Try
                HashASigner = Nothing
                Using Sha As New SHA256Managed()
                    HashASigner = Sha.ComputeHash(btDataToSign)
                End Using
                ' HashASigner holds the same SHA-256 value as Hash. SignHash needs the hash
                ' algorithm's OID to build the PKCS#1 DigestInfo.
                Signature = RsaProvider.SignHash(HashASigner, CryptoConfig.MapNameToOID("SHA256"))
                lgSignature = Signature.Length
            Catch ex As Exception
                TurboDLL.General.AddErreurSev2ToLog("Erreur lors de la signature via la méthode Signature_RSA : " & ex.Message & ex.StackTrace)
                Return True
            Finally
                ' Reset releases the certificate's resources, including its key handle, whichever
                ' way the block exits.
                If Certificat IsNot Nothing Then Certificat.Reset()
            End Try
        End Using
        Return False
    End Function

    ''' <summary>
    ''' Canonicalises the selected part of the XML, by default the elements marked
    ''' authenticate='true', encodes it as UTF-8 and stores its SHA-256 in Hash and lgHash. It
    ''' returns 0 whenever it completes; errors propagate as exceptions.
    ''' </summary>
    Public Function Canonize_Then_Hash(ByVal strChaineXML As String, Optional ByVal xPath As String = "//*[@authenticate='true']") As Integer
        Dim Retour As Integer = 0
        Dim btDonnees As Byte()
        Dim strCanonise As String = Ebics_Canonize(strChaineXML, xPath)
        btDonnees = Encoding.UTF8.GetBytes(strCanonise)
        Using Sha As New SHA256Managed()
            Hash = Sha.ComputeHash(btDonnees)
        End Using
        lgHash = Hash.Length
        Return Retour
    End Function

    ''' <summary>
    ''' Verifies a bank response in two steps. First, the SHA-256 of the canonical
    ''' authenticate='true' content must equal the DigestValue of the first Reference in
    ''' AuthSignature, compared as Base64; otherwise 961001 is returned. Second, the canonical
    ''' SignedInfo is checked against SignatureAuth with the bank's certificate. Results 61001 and
    ''' 61099 become 961001 with a message on Global_CLSTeletransmissionEBICS; any other result is
    ''' returned as is.
    ''' </summary>
    Public Function ZaldaLix_CheckAuthentication(ByRef StrResponseXML As String, ByRef BankCert As Byte(), ByRef SignatureAuth As Byte()) As Integer
        Dim Retour As Integer = Canonize_Then_Hash(StrResponseXML, "//*[@authenticate='true']")
        ' The computed hash is copied from GblClsZALDALIX, not from Me, so it is the hash just
        ' computed only when this method runs on that shared instance.
        Dim HashCalcule(GblClsZALDALIX.lgHash - 1) As Byte
        Array.Copy(GblClsZALDALIX.Hash, HashCalcule, GblClsZALDALIX.lgHash)
        Dim Reponse As New ebicsResponse()
        ' The response must deserialise with an AuthSignature holding at least one reference;
        ' otherwise the exception reaches the caller.
        Reponse = Reponse.Deserialize(StrResponseXML)
        Dim DigestValue As Byte() = Reponse.AuthSignature.SignedInfo.ReferenceCollection(0).DigestValue
        Dim strXPath As String
        If ToBase64(DigestValue) <> ToBase64(HashCalcule) Then
            Return 961001
        Else
            strXPath = ""
            ' A separate XPath reader is used here only to list the namespaces in scope on the
            ' root element.
            Dim FluxReponse As New MemoryStream(Encoding.UTF8.GetBytes(StrResponseXML))
            Dim DocumentXPath As New XPathDocument(FluxReponse)
            Dim Navigateur As XPathNavigator = DocumentXPath.CreateNavigator()
            FluxReponse.Close()
            Navigateur.MoveToFollowing(XPathNodeType.Element)
            ' Finds the prefix that the root element maps to the XML signature namespace and
            ' builds the SignedInfo query from it. When several prefixes match, the last one wins;
            ' with none, the unprefixed name is used. Ebics_Canonize itself only checks that the
            ' query mentions SignedInfo.
            Dim EspacesDeNoms As IDictionary(Of String, String) = Navigateur.GetNamespacesInScope(XmlNamespaceScope.All)
            For Each EspaceDeNom As KeyValuePair(Of String, String) In EspacesDeNoms
                If EspaceDeNom.Value = "http://www.w3.org/2000/09/xmldsig#" Then strXPath = "//*[name()='" & EspaceDeNom.Key & ":SignedInfo']"
            Next
            If strXPath = "" Then strXPath = "//*[name()='SignedInfo']"
            Dim strCanonise As String = Ebics_Canonize(StrResponseXML, strXPath)
            ' Empty default-namespace declarations are removed from the canonical text before it
            ' is verified.
            If strCanonise <> "" Then strCanonise = Replace(strCanonise, " xmlns=""""", "")
            Dim btAVerifier As Byte() = Encoding.UTF8.GetBytes(strCanonise)
            ' CheckAuthenticationByCert returns 0 for a valid signature.
            Retour = CheckAuthenticationByCert(BankCert, btAVerifier, SignatureAuth, "SHA256")
            If Retour = 61001 Or Retour = 61099 Then
                Global_CLSTeletransmissionEBICS.Liste_Erreurs = "Impossible d'authentifier la réponse du serveur"
                Retour = 961001
            End If
            Return Retour
        End If
    End Function

    ''' <summary>
    ''' The same two-step verification for H005 responses. It differs only in deserialising through
    ''' DeserializeXMLToObject into the H005 response class and in reading the first reference from
    ''' Reference instead of ReferenceCollection.
    ''' </summary>
    Public Function H005_ZaldaLix_CheckAuthentication(ByRef StrResponseXML As String, ByRef BankCert As Byte(), ByRef SignatureAuth As Byte()) As Integer
        Dim Retour As Integer = Canonize_Then_Hash(StrResponseXML, "//*[@authenticate='true']")
        Dim HashCalcule(GblClsZALDALIX.lgHash - 1) As Byte
        Array.Copy(GblClsZALDALIX.Hash, HashCalcule, GblClsZALDALIX.lgHash)
        Dim Reponse As New Ebics_H005_ebicsResponse.ebicsResponse()
        Reponse = CType(DeserializeXMLToObject(StrResponseXML, GetType(Ebics_H005_ebicsResponse.ebicsResponse)), Ebics_H005_ebicsResponse.ebicsResponse)
        Dim DigestValue As Byte() = Reponse.AuthSignature.SignedInfo.Reference(0).DigestValue
        Dim strXPath As String
        If ToBase64(DigestValue) <> ToBase64(HashCalcule) Then
            Return 961001
        Else
            strXPath = ""
            Dim FluxReponse As New MemoryStream(Encoding.UTF8.GetBytes(StrResponseXML))
            Dim DocumentXPath As New XPathDocument(FluxReponse)
            Dim Navigateur As XPathNavigator = DocumentXPath.CreateNavigator()
            FluxReponse.Close()
            Navigateur.MoveToFollowing(XPathNodeType.Element)
            Dim EspacesDeNoms As IDictionary(Of String, String) = Navigateur.GetNamespacesInScope(XmlNamespaceScope.All)
            For Each EspaceDeNom As KeyValuePair(Of String, String) In EspacesDeNoms
                If EspaceDeNom.Value = "http://www.w3.org/2000/09/xmldsig#" Then strXPath = "//*[name()='" & EspaceDeNom.Key & ":SignedInfo']"
            Next
            If strXPath = "" Then strXPath = "//*[name()='SignedInfo']"
            Dim strCanonise As String = Ebics_Canonize(StrResponseXML, strXPath)
            If strCanonise <> "" Then strCanonise = Replace(strCanonise, " xmlns=""""", "")
            Dim btAVerifier As Byte() = Encoding.UTF8.GetBytes(strCanonise)
            Retour = CheckAuthenticationByCert(BankCert, btAVerifier, SignatureAuth, "SHA256")
            If Retour = 61001 Or Retour = 61099 Then
                Global_CLSTeletransmissionEBICS.Liste_Erreurs = "Impossible d'authentifier la réponse du serveur"
                Retour = 961001
            End If
            Return Retour
        End If
    End Function

    ''' <summary>
    ''' Verifies btSignature over btToVerify with the RSA public key of the DER certificate, hashing
    ''' with hAlg. Returns 0 when valid and 61001 when not. An exception, such as a key that is not
    ''' an RSACryptoServiceProvider, is logged and BouncyCheckAuthenticationByCert's result is
    ''' returned instead, or 61099 if that also throws.
    ''' </summary>
    Public Function CheckAuthenticationByCert(ByVal Certificate As Byte(), ByVal btToVerify As Byte(), ByVal btSignature As Byte(), Optional ByVal hAlg As String = "SHA256") As Integer
        Dim Certificat As X509Certificate2 = Nothing
        Try
            Certificat = New X509Certificate2(Certificate)
            Dim RsaProvider As RSACryptoServiceProvider = CType(Certificat.PublicKey.Key, RSACryptoServiceProvider)
            Dim blnVerifie As Boolean = RsaProvider.VerifyData(btToVerify, CryptoConfig.MapNameToOID(hAlg), btSignature)
            If blnVerifie Then
                Return 0
            End If
            Return 61001
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog(String.Format("CheckAuthenticationByCert > ERR > {0} {1}", ex.Message, ex.StackTrace))
            Try
                Return CInt(BouncyCheckAuthenticationByCert(Certificate, btToVerify, btSignature))
            Catch ex2 As Exception
                Return 61099
            End Try
        Finally
            If Certificat IsNot Nothing Then Certificat.Reset()
        End Try
    End Function

    ''' <summary>
    ''' Signs order data held in memory. Filtrage_char_EBICS first removes CR, LF and Ctrl-Z bytes,
    ''' and the filtered bytes are then signed according to the certificate type. CAPI signs through
    ''' the Windows store. PKCS12 signs through .NET, with a BouncyCastle retry when that returns
    ''' -1. Any other type signs through the PKCS11 token. Returns the status left in cr.
    ''' </summary>
    Public Function ZaldaLix_Generate_Signature(ByRef bFile As Byte()) As Integer
        Dim btFiltre As Byte() = Filtrage_char_EBICS(bFile)
        If Params_Sign.Type_Certificat = "CAPI" Then
            Dim HashCAPI As Byte() = CalculHashSHA256(btFiltre)
            cr = SignatureCAPI(HashCAPI, Params_Sign.Certificate, lgSignature, Signature)
        ElseIf Params_Sign.Type_Certificat = "PKCS12" Then
            Dim HashPKCS12 As Byte() = CalculHashSHA256(btFiltre)
            cr = SignaturePKCS12(HashPKCS12, Params_Sign.Certificate, lgSignature, Signature)
            ' The retry receives the already filtered bytes and filters them again, which changes
            ' nothing because a second pass finds none of those bytes left.
            If cr = -1 Then cr = SignaturePKCS12Bouncy(btFiltre, Params_Sign.Certificate, lgSignature, Signature)
        Else
            ' For a token, the password comes from the first cached entry whose config contains
            ' the certificate value, compared with case; finding none throws to the caller.
            Dim blnPasswordTrouve As Boolean = False
            Dim strPassword As String = String.Empty
            If gListeClsPassword IsNot Nothing AndAlso gListeClsPassword.Count > 0 Then
                For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                    Dim strConfig As String = ObjPassword.CertificateConfig
                    If strConfig.Contains(Params_Sign.Certificate) Then
                        strPassword = ObjPassword.password
                        blnPasswordTrouve = True
                        Exit For
                    End If
                Next
            End If
            If Not blnPasswordTrouve Then Throw New Exception("Password PKCS11 not Found")
            Dim HashPKCS11 As Byte() = CalculHashSHA256(btFiltre)
            cr = PKCS11Helper.EbicsSign(True, Params_Sign, HashPKCS11, strPassword, Signature, Nothing)
            lgSignature = Signature.Length
        End If
        btFiltre = Nothing
        ' Forces a collection because an order file can be large and the filtered copy is no
        ' longer needed.
        GC.Collect()
        Return cr
    End Function

    ''' <summary>
    ''' Signs an order file without loading it whole. The file is read in chunks of 1,000,001 bytes,
    ''' each chunk is filtered and fed to an incremental SHA-256, and the final hash is signed as in
    ''' the in-memory overload. Filtering chunk by chunk gives the same bytes as filtering the whole
    ''' file, because each removed byte is judged on its own. Returns cr, or 61999 after a logged
    ''' exception.
    ''' </summary>
    Public Function ZaldaLix_Generate_Signature(ByVal Nom_fichier As String) As Integer
        Dim FluxFichier As New FileStream(Nom_fichier, FileMode.Open, FileAccess.Read)
        Try
            Dim btLecture(1000000) As Byte
            Dim NbLus As Integer = 0
            Dim Sha As New SHA256Managed()
            Do
                NbLus = FluxFichier.Read(btLecture, 0, btLecture.Length)
                If NbLus > 0 Then
                    ' After a short read the buffer shrinks to the bytes actually read, so the
                    ' filter sees no leftover data from the previous chunk. The loop ends when a
                    ' read returns 0.
                    If NbLus < btLecture.Length Then ReDim Preserve btLecture(NbLus - 1)
                    Dim btFiltre As Byte() = Filtrage_char_EBICS(btLecture)
                    Dim btSortie(btFiltre.Length - 1) As Byte
                    ' TransformBlock adds the chunk to the running hash; btSortie only receives a
                    ' copy of the input.
                    Sha.TransformBlock(btFiltre, 0, btFiltre.Length, btSortie, 0)
                    btFiltre = Nothing
                    GC.Collect()
                End If
            Loop While NbLus <> 0
            ' An empty final block completes the hash so that Sha.Hash can be read.
            Sha.TransformFinalBlock(btLecture, 0, 0)
            If FluxFichier IsNot Nothing Then FluxFichier.Close()
            Hash = Sha.Hash
            If Params_Sign.Type_Certificat = "CAPI" Then
                cr = SignatureCAPI(Hash, Params_Sign.Certificate, lgSignature, Signature)
            ElseIf Params_Sign.Type_Certificat = "PKCS12" Then
                cr = SignaturePKCS12(Hash, Params_Sign.Certificate, lgSignature, Signature)
                ' The BouncyCastle retry rereads the file from disk with the same chunked
                ' filtering.
                If cr = -1 Then cr = SignaturePKCS12Bouncy(Nom_fichier, Params_Sign.Certificate, lgSignature, Signature)
            Else
                Dim blnPasswordTrouve As Boolean = False
                Dim strPassword As String = String.Empty
                If gListeClsPassword IsNot Nothing AndAlso gListeClsPassword.Count > 0 Then
                    For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                        Dim strConfig As String = ObjPassword.CertificateConfig
                        If strConfig.Contains(Params_Sign.Certificate) Then
                            strPassword = ObjPassword.password
                            blnPasswordTrouve = True
                            Exit For
                        End If
                    Next
                End If
                If Not blnPasswordTrouve Then Throw New Exception("Password PKCS11 not Found")
                cr = PKCS11Helper.EbicsSign(True, Params_Sign, Hash, strPassword, Signature, Nothing)
                lgSignature = Signature.Length
            End If
        Catch ex As Exception
            GestionLogs.Ecrit_Log_Exception("Problème lors de la signature : " & vbCrLf & ex.Message)
            cr = 61999
        Finally
            ' Closes the file on every exit from the Try; a failure to open it happens before the
            ' Try and reaches the caller.
            If FluxFichier IsNot Nothing Then FluxFichier.Close()
        End Try
        Return cr
    End Function

    ''' <summary>
    ''' Removes every CR (13), LF (10) and Ctrl-Z (26) byte, processing the input in blocks of
    ''' 1,000,000 bytes. Each block is decoded with code page 28591, which maps each byte to one
    ''' character and back, so all other bytes come out unchanged. Example: bytes 41 0D 0A 42 become
    ''' 41 42. Empty input returns an empty array, and the input array is not modified.
    ''' </summary>
    Public Shared Function Filtrage_char_EBICS(ByRef TabByte As Byte()) As Byte()
        Dim TailleBloc As Integer = 1000000
        ' Rounds the block count up. Example: 2,500,000 bytes give Int(2.5) + 1 = 3 blocks, the
        ' last one holding 500,000 bytes.
        Dim NbBlocs As Integer = Int(TabByte.Length / TailleBloc) + IIf(TabByte.Length Mod TailleBloc = 0, 0, 1)
        Dim Resultat(-1) As Byte
        Dim FluxDonnees As New MemoryStream(TabByte)
        For i As Integer = 0 To NbBlocs - 1
            Dim Bloc(TailleBloc - 1) As Byte
            Dim NbLus As Integer = FluxDonnees.Read(Bloc, 0, TailleBloc)
            If Not NbLus = TailleBloc Then ReDim Preserve Bloc(NbLus - 1)
            Dim strBloc As String = Encoding.GetEncoding(28591).GetString(Bloc)
            strBloc = strBloc.Replace(vbCr, "")
            strBloc = strBloc.Replace(vbLf, "")
            strBloc = strBloc.Replace(ChrW(26), "")
            Dim btBloc As Byte() = Encoding.GetEncoding(28591).GetBytes(strBloc)
            ' The result grows by the filtered block's length, and the block is copied into the
            ' new space at its end.
            ReDim Preserve Resultat(Resultat.Length + btBloc.Length - 1)
            Buffer.BlockCopy(btBloc, 0, Resultat, Resultat.Length - btBloc.Length, btBloc.Length)
            GC.Collect()
        Next
        Return Resultat
    End Function

    ''' <summary>
    ''' Returns the SHA-256 of the bank's authentication or encryption public key in text form:
    ''' exponent and modulus in hexadecimal, joined by a space, lower-cased and ASCII-encoded.
    ''' TypeCle must be "Auth" or "Encr". The result is a copy of Hash, or Nothing when cr holds a
    ''' nonzero code from an earlier operation.
    ''' </summary>
    Public Function ZaldaLix_GenerateBankPubKeyDigest(ByRef MyCLSTeletransmission As Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS, ByVal TypeCle As String) As Byte()
        Dim CleRSA As New RSAKeyValue()
        Dim strCle As String = ""
        Dim btCle As Byte()
        Select Case TypeCle
            Case "Auth"
                CleRSA = X509DataToRSAKey(MyCLSTeletransmission.Serveur.X509Auth.Obj_X509Certificate)
            Case "Encr"
                CleRSA = X509DataToRSAKey(MyCLSTeletransmission.Serveur.X509Encr.Obj_X509Certificate)
        End Select
        ' The first byte is written without a leading zero and each later byte with two digits, so
        ' the number carries no leading zero. Example: exponent 01 00 01 gives "1" + "00" + "01" =
        ' "10001".
        For i As Integer = 0 To CleRSA.Exponent.Length - 1
            Dim Octet As Byte = CleRSA.Exponent(i)
            If Hex(Octet).Length = 1 AndAlso i <> 0 Then
                strCle = strCle & "0" & Hex(Octet)
            Else
                strCle &= Hex(Octet)
            End If
        Next
        strCle &= " "
        For j As Integer = 0 To CleRSA.Modulus.Length - 1
            Dim Octet As Byte = CleRSA.Modulus(j)
            If Hex(Octet).Length = 1 AndAlso j <> 0 Then
                strCle = strCle & "0" & Hex(Octet)
            Else
                strCle &= Hex(Octet)
            End If
        Next
        btCle = Encoding.ASCII.GetBytes(strCle.ToLower())
        Hash = EbicsHashData(btCle)
        lgHash = Hash.Length
        If cr = 0 Then
            Dim HashCopie(lgHash - 1) As Byte
            Array.Copy(Hash, HashCopie, lgHash)
            Return HashCopie
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Plain SHA-256 of the input, returning 32 bytes.
    ''' </summary>
    Public Shared Function EbicsHashData(ByVal btDataToHash As Byte()) As Byte()
        Dim btHash As Byte() = Nothing
        Using Sha As New SHA256Managed()
            btHash = Sha.ComputeHash(btDataToHash)
        End Using
        Return btHash
    End Function

    ''' <summary>
    ''' Creates a fresh transaction key for a send and wraps it with the bank's encryption
    ''' certificate. ClearKey, ClearIV, EncryptedKey and their lengths are filled on this instance,
    ''' and a thrown error is reported as 61099.
    ''' </summary>
    Public Function ZaldaLix_Generate_AESKEY(ByRef Cert_Bank_Encr As X509Data) As Integer
        Try
            cr = EbicsGenerateEncryptionKeyByCert(Cert_Bank_Encr.X509Certificate, lgClearKey, ClearKey, lgClearIV, ClearIV, lgEncryptedKey, EncryptedKey)
        Catch ex As Exception
            GestionExceptionEBICS(61099, ex.Message & vbCrLf & ex.StackTrace & vbCrLf & ex.Source & vbCrLf)
        End Try
        Return cr
    End Function

    ''' <summary>
    ''' Draws 16 random bytes as an AES-128 key and creates a new 16-byte IV left at zero. It then
    ''' encrypts the key with the certificate's RSA public key using PKCS#1 v1.5 padding. The ByRef
    ''' parameters share names with the fields, and ZaldaLix_Generate_AESKEY passes the fields, so
    ''' the results land on the instance. Returns 0, or 61099 after logging.
    ''' </summary>
    Public Function EbicsGenerateEncryptionKeyByCert(ByVal Certificate As Byte(), ByRef lgClearKey As Integer, ByRef ClearKey As Byte(), ByRef lgClearIV As Integer, ByRef ClearIV As Byte(), ByRef lgEnrcyptedKey As Integer, ByRef EncryptedKey As Byte()) As Integer
        Dim Aleatoire As New SecureRandom()
        Dim btCle(15) As Byte
        Aleatoire.NextBytes(btCle)
        ClearIV = New Byte(15) {}
        lgClearIV = ClearIV.Length
        ClearKey = btCle
        lgClearKey = ClearKey.Length
        Dim Certificat As X509Certificate2 = Nothing
        Try
            Certificat = New X509Certificate2(Certificate)
            ' Only an RSA public key fits this cast; any other key makes it fail, and the method
            ' returns 61099.
            Dim RsaProvider As RSACryptoServiceProvider = CType(Certificat.PublicKey.Key, RSACryptoServiceProvider)
            EncryptedKey = RsaProvider.Encrypt(ClearKey, False)
            lgEnrcyptedKey = EncryptedKey.Length
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Erreur lors de la génération des clés de chiffrement : " & ex.Message & ex.StackTrace)
            Return 61099
        Finally
            If Certificat IsNot Nothing Then Certificat.Reset()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Encrypts MyByte with AES in CBC mode with ISO 10126-2 padding, using ClearKey and ClearIV,
    ''' and stores the result in EncryptedData. Padding always adds at least one byte: 20 bytes
    ''' become 32, and 32 become 48. On success MyByte is set to Nothing for the caller. On error it
    ''' is left as it was and 61099 is returned.
    ''' </summary>
    Public Function Chiffrement_AES(ByRef MyByte As Byte()) As Integer
        Dim Retour As Integer = 0
        Try
            Dim btChiffre As Byte() = Nothing
            Dim MoteurAES As New AesEngine()
            Dim ModeCbc As New CbcBlockCipher(MoteurAES)
            Dim Chiffreur As New PaddedBufferedBlockCipher(ModeCbc, New ISO10126d2Padding())
            Dim Cle As New KeyParameter(ClearKey)
            Dim CleIV As New ParametersWithIV(Cle, ClearIV)
            Chiffreur.Init(True, CleIV)
            btChiffre = Chiffreur.DoFinal(MyByte)
            lgEncryptedData = btChiffre.Length
            EncryptedData = New Byte(lgEncryptedData - 1) {}
            Array.Copy(btChiffre, EncryptedData, lgEncryptedData)
            btChiffre = Nothing
            MyByte = Nothing
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Chiffrement_AES > Erreur > " & ex.Message & ex.StackTrace)
            Retour = 61099
        End Try
        Return Retour
    End Function

    ''' <summary>
    ''' Decrypts a downloaded file in place. The AES key is recovered by RSA-decrypting
    ''' TransactionKey with the private key of the encryption PKCS#12 file, and the IV is 16 zero
    ''' bytes. The file is streamed through AES-CBC with ISO 10126 padding into PathBuffer.out,
    ''' which then replaces the original. Returns 0, or -1 after logging when either stage fails.
    ''' </summary>
    Public Function DeChiffrement_AES_Big_File(ByRef TransactionKey As Byte(), ByVal PathBuffer As String) As Integer
        Dim Retour As Integer = 0
        Dim Certificat As X509Certificate2 = Nothing
        Dim FluxEntree As FileStream
        Dim FluxSortie As FileStream
        Try
            Dim blnPasswordTrouve As Boolean = False
            Dim strPassword As String = String.Empty
            For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                ' The cached password is matched case-insensitively on the certificate path inside
                ' each config; with no match, the first cached password is used.
                If ObjPassword.CertificateConfig.ToLower().Contains(Params_Encr.Path_Certificat.ToLower()) Then
                    strPassword = ObjPassword.password
                    blnPasswordTrouve = True
                    Exit For
                End If
            Next
            If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
            Try
                ' The machine key set is tried first; if that load fails, the file is loaded again
                ' into the user key set. The key is used in the Finally, so a failure of both
                ' loads also reaches the outer handler and returns -1.
                Certificat = New X509Certificate2(Params_Encr.Path_Certificat, strPassword, X509KeyStorageFlags.MachineKeySet Or X509KeyStorageFlags.Exportable)
            Catch ex As Exception
                Certificat = New X509Certificate2(Params_Encr.Path_Certificat, strPassword, X509KeyStorageFlags.Exportable)
            Finally
                Dim RsaProvider As RSACryptoServiceProvider = CType(Certificat.PrivateKey, RSACryptoServiceProvider)
                ' False selects PKCS#1 v1.5 unwrapping, the counterpart of the wrapping in
                ' EbicsGenerateEncryptionKeyByCert.
                ClearKey = RsaProvider.Decrypt(TransactionKey, False)
                ClearIV = New Byte(15) {}
                lgClearKey = ClearKey.Length
                lgClearIV = ClearIV.Length
            End Try
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Erreur lors de la récupération de la clé AES depuis la TransactionKey avec couche .Net : " & ex.Message & ex.StackTrace)
            Return -1
        Finally
            If Certificat IsNot Nothing Then Certificat.Reset()
        End Try
        FluxEntree = New FileStream(PathBuffer, FileMode.Open)
        FluxSortie = New FileStream(PathBuffer & ".out", FileMode.Create)
        Try
            Dim Rijndael As New RijndaelManaged()
            Rijndael.Mode = CipherMode.CBC
            Rijndael.Padding = PaddingMode.ISO10126
            ' RijndaelManaged with its default 128-bit block works as AES, matching the
            ' BouncyCastle encryptor.
            Dim Dechiffreur As ICryptoTransform = Rijndael.CreateDecryptor(ClearKey, ClearIV)
            Dim Tampon As Object = New Byte(4095) {}
            Dim NbLus As Integer
            Dim FluxDechiffre As New CryptoStream(FluxEntree, Dechiffreur, CryptoStreamMode.Read)
            ' Reads 4,096 bytes at a time and stops after the first shorter read; CryptoStream
            ' strips the padding from the last block.
            While True
                NbLus = FluxDechiffre.Read(Tampon, 0, Tampon.Length)
                FluxSortie.Write(Tampon, 0, NbLus)
                If NbLus < 4096 Then
                    Exit While
                End If
            End While
            FluxSortie.Flush()
            If FluxEntree IsNot Nothing Then FluxEntree.Close()
            If FluxSortie IsNot Nothing Then FluxSortie.Close()
            ' The original is deleted only after both streams are closed, and the decrypted copy
            ' then takes its name. On error the partial .out file is deleted and the encrypted
            ' file is kept.
            If File.Exists(PathBuffer) Then File.Delete(PathBuffer)
            File.Move(PathBuffer & ".out", PathBuffer)
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Erreur lors du déchiffrement AES : " & ex.Message & ex.StackTrace)
            If FluxSortie IsNot Nothing Then FluxSortie.Close()
            If File.Exists(PathBuffer & ".out") Then File.Delete(PathBuffer & ".out")
            Return -1
        End Try
        Return Retour
    End Function

    ''' <summary>
    ''' In-memory version. It recovers ClearKey from TransactionKey as the file version does, then
    ''' decrypts InputEncryptedData with AES-CBC into ClearData and lgClearData. X9.23 padding is
    ''' tried first and, if that throws, ISO 10126-2. Returns 0, -1 if key recovery fails, or 61099
    ''' if both decryptions fail.
    ''' </summary>
    Public Function DeChiffrement_AES(ByRef TransactionKey As Byte(), ByRef InputEncryptedData As Byte()) As Integer
        Dim Retour As Integer = 0
        Dim Certificat As X509Certificate2 = Nothing
        Try
            Dim blnPasswordTrouve As Boolean = False
            Dim strPassword As String = String.Empty
            For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                If ObjPassword.CertificateConfig.ToLower().Contains(Params_Encr.Path_Certificat.ToLower()) Then
                    strPassword = ObjPassword.password
                    blnPasswordTrouve = True
                    Exit For
                End If
            Next
            If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
            Try
                Certificat = New X509Certificate2(Params_Encr.Path_Certificat, strPassword, X509KeyStorageFlags.MachineKeySet Or X509KeyStorageFlags.Exportable)
            Catch ex As Exception
                Certificat = New X509Certificate2(Params_Encr.Path_Certificat, strPassword, X509KeyStorageFlags.Exportable)
            Finally
                Dim RsaProvider As RSACryptoServiceProvider = CType(Certificat.PrivateKey, RSACryptoServiceProvider)
                ClearKey = RsaProvider.Decrypt(TransactionKey, False)
                ClearIV = New Byte(15) {}
                lgClearKey = ClearKey.Length
                lgClearIV = ClearIV.Length
            End Try
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Erreur lors de la récupération de la clé AES depuis la TransactionKey avec couche .Net : " & ex.Message & ex.StackTrace)
            Return -1
        Finally
            If Certificat IsNot Nothing Then Certificat.Reset()
        End Try
        Try
            Dim blnDechiffre As Boolean = False
            Try
                Dim MoteurAES As New AesEngine()
                Dim NbTraites As Integer
                Dim ModeCbc As New CbcBlockCipher(MoteurAES)
                Dim Dechiffreur As New PaddedBufferedBlockCipher(ModeCbc, New X923Padding())
                Dim Cle As New KeyParameter(ClearKey)
                Dim CleIV As New ParametersWithIV(Cle, ClearIV)
                Dechiffreur.Init(False, CleIV)
                ' GetOutputSize is only an upper bound; the real length is what ProcessBytes and
                ' DoFinal write. Example: 48 cipher bytes whose last block carries 12 padding
                ' bytes give 32 from ProcessBytes, which holds back the last block, plus 4 from
                ' DoFinal, so ClearData is trimmed to 36.
                lgClearData = Dechiffreur.GetOutputSize(InputEncryptedData.Length)
                ClearData = New Byte(lgClearData - 1) {}
                NbTraites = Dechiffreur.ProcessBytes(InputEncryptedData, ClearData, 0)
                lgClearData = NbTraites + Dechiffreur.DoFinal(ClearData, NbTraites)
                ReDim Preserve ClearData(lgClearData - 1)
                blnDechiffre = True
            Catch ex As Exception
            End Try
            If Not blnDechiffre Then
                ' Reached only when the X9.23 attempt threw; a failure here goes to the outer
                ' handler.
                Try
                    Dim MoteurAES As New AesEngine()
                    Dim NbTraites As Integer
                    Dim ModeCbc As New CbcBlockCipher(MoteurAES)
                    Dim Dechiffreur As New PaddedBufferedBlockCipher(ModeCbc, New ISO10126d2Padding())
                    Dim Cle As New KeyParameter(ClearKey)
                    Dim CleIV As New ParametersWithIV(Cle, ClearIV)
                    Dechiffreur.Init(False, CleIV)
                    lgClearData = Dechiffreur.GetOutputSize(InputEncryptedData.Length)
                    ClearData = New Byte(lgClearData - 1) {}
                    NbTraites = Dechiffreur.ProcessBytes(InputEncryptedData, ClearData, 0)
                    lgClearData = NbTraites + Dechiffreur.DoFinal(ClearData, NbTraites)
                    ReDim Preserve ClearData(lgClearData - 1)
                    blnDechiffre = True
                Catch ex As Exception
                    Throw ex
                End Try
            End If
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Erreur lors du déchiffrement AES : " & ex.Message & ex.StackTrace)
            Return 61099
        End Try
        Return Retour
    End Function

    ''' <summary>
    ''' BouncyCastle variant. The private key is the first key entry of the encryption PKCS#12 file,
    ''' and TransactionKey is unwrapped with RSA PKCS#1 v1.5. Decryption then makes the same two
    ''' padding attempts as DeChiffrement_AES, and any failure returns 61099.
    ''' </summary>
    Public Function DeChiffrement_AES_Bouncy(ByRef TransactionKey As Byte(), ByRef InputEncryptedData As Byte()) As Integer
        Dim Retour As Integer = 0
        Dim blnPasswordTrouve As Boolean = False
        Dim strPassword As String = String.Empty
        For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
            If ObjPassword.CertificateConfig.ToLower().Contains(Params_Encr.Path_Certificat.ToLower()) Then
                strPassword = ObjPassword.password
                blnPasswordTrouve = True
                Exit For
            End If
        Next
        If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
        Try
            Dim FluxCertificat As New FileStream(Params_Encr.Path_Certificat, FileMode.Open, FileAccess.Read)
            Dim Magasin As New Pkcs12Store(FluxCertificat, CType(strPassword, Char()))
            Dim CleRSA As RsaKeyParameters = Nothing
            Dim Encodage As Pkcs1Encoding
            For Each strAlias As String In Magasin.Aliases
                If Magasin.IsKeyEntry(strAlias) Then
                    ' Only the first alias holding a key is used. A store without one leaves
                    ' CleRSA as Nothing, so Init fails and the method returns 61099.
                    CleRSA = CType(Magasin.GetKey(strAlias).Key, RsaKeyParameters)
                    Exit For
                End If
            Next
            Encodage = New Pkcs1Encoding(New RsaEngine())
            Encodage.Init(False, CleRSA)
            ' ProcessBlock removes the PKCS#1 v1.5 padding and yields the raw AES key.
            ClearKey = Encodage.ProcessBlock(TransactionKey, 0, TransactionKey.Length)
            ClearIV = New Byte(15) {}
            lgClearKey = ClearKey.Length
            lgClearIV = ClearIV.Length
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Erreur lors de la récupération de la clé AES depuis la TransactionKey avec couche Bouncy : " & ex.Message & ex.StackTrace)
            Return 61099
        End Try
        Try
            Dim blnDechiffre As Boolean = False
            Try
                Dim MoteurAES As New AesEngine()
                Dim NbTraites As Integer
                Dim ModeCbc As New CbcBlockCipher(MoteurAES)
                Dim Dechiffreur As New PaddedBufferedBlockCipher(ModeCbc, New X923Padding())
                Dim Cle As New KeyParameter(ClearKey)
                Dim CleIV As New ParametersWithIV(Cle, ClearIV)
                Dechiffreur.Init(False, CleIV)
                lgClearData = Dechiffreur.GetOutputSize(InputEncryptedData.Length)
                ClearData = New Byte(lgClearData - 1) {}
                NbTraites = Dechiffreur.ProcessBytes(InputEncryptedData, ClearData, 0)
                lgClearData = NbTraites + Dechiffreur.DoFinal(ClearData, NbTraites)
                ReDim Preserve ClearData(lgClearData - 1)
                blnDechiffre = True
            Catch ex As Exception
            End Try
            If Not blnDechiffre Then
                Try
                    Dim MoteurAES As New AesEngine()
                    Dim NbTraites As Integer
                    Dim ModeCbc As New CbcBlockCipher(MoteurAES)
                    Dim Dechiffreur As New PaddedBufferedBlockCipher(ModeCbc, New ISO10126d2Padding())
                    Dim Cle As New KeyParameter(ClearKey)
                    Dim CleIV As New ParametersWithIV(Cle, ClearIV)
                    Dechiffreur.Init(False, CleIV)
                    lgClearData = Dechiffreur.GetOutputSize(InputEncryptedData.Length)
                    ClearData = New Byte(lgClearData - 1) {}
                    NbTraites = Dechiffreur.ProcessBytes(InputEncryptedData, ClearData, 0)
                    lgClearData = NbTraites + Dechiffreur.DoFinal(ClearData, NbTraites)
                    ReDim Preserve ClearData(lgClearData - 1)
                    blnDechiffre = True
                Catch ex As Exception
                    Throw ex
                End Try
            End If
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Erreur lors du déchiffrement AES : " & ex.Message & ex.StackTrace)
            Return 61099
        End Try
        Return Retour
    End Function

    ''' <summary>
    ''' File variant of the BouncyCastle decryption. The whole file is read into memory, decrypted
    ''' with the same key recovery and padding attempts, and the plaintext is written back over
    ''' PathBuffer only after a successful decryption.
    ''' </summary>
    Public Function DeChiffrement_AES_Bouncy(ByRef TransactionKey As Byte(), ByVal PathBuffer As String) As Integer
        Dim Retour As Integer = 0
        ' Read before the Try, so a missing file raises an exception to the caller rather than a
        ' status code.
        Dim btDonnees As Byte() = File.ReadAllBytes(PathBuffer)
        Dim blnPasswordTrouve As Boolean = False
        Dim strPassword As String = String.Empty
        For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
            If ObjPassword.CertificateConfig.ToLower().Contains(Params_Encr.Path_Certificat.ToLower()) Then
                strPassword = ObjPassword.password
                blnPasswordTrouve = True
                Exit For
            End If
        Next
        If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
        Try
            Dim FluxCertificat As New FileStream(Params_Encr.Path_Certificat, FileMode.Open, FileAccess.Read)
            Dim Magasin As New Pkcs12Store(FluxCertificat, CType(strPassword, Char()))
            Dim CleRSA As RsaKeyParameters = Nothing
            Dim Encodage As Pkcs1Encoding
            For Each strAlias As String In Magasin.Aliases
                If Magasin.IsKeyEntry(strAlias) Then
                    CleRSA = CType(Magasin.GetKey(strAlias).Key, RsaKeyParameters)
                    Exit For
                End If
            Next
            Encodage = New Pkcs1Encoding(New RsaEngine())
            Encodage.Init(False, CleRSA)
            ClearKey = Encodage.ProcessBlock(TransactionKey, 0, TransactionKey.Length)
            ClearIV = New Byte(15) {}
            lgClearKey = ClearKey.Length
            lgClearIV = ClearIV.Length
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Erreur lors de la récupération de la clé AES depuis la TransactionKey avec couche Bouncy : " & ex.Message & ex.StackTrace)
            Return 61099
        End Try
        Try
            Dim blnDechiffre As Boolean = False
            Try
                Dim MoteurAES As New AesEngine()
                Dim NbTraites As Integer
                Dim ModeCbc As New CbcBlockCipher(MoteurAES)
                Dim Dechiffreur As New PaddedBufferedBlockCipher(ModeCbc, New X923Padding())
                Dim Cle As New KeyParameter(ClearKey)
                Dim CleIV As New ParametersWithIV(Cle, ClearIV)
                Dechiffreur.Init(False, CleIV)
                lgClearData = Dechiffreur.GetOutputSize(btDonnees.Length)
                ClearData = New Byte(lgClearData - 1) {}
                NbTraites = Dechiffreur.ProcessBytes(btDonnees, ClearData, 0)
                lgClearData = NbTraites + Dechiffreur.DoFinal(ClearData, NbTraites)
                ReDim Preserve ClearData(lgClearData - 1)
                blnDechiffre = True
            Catch ex As Exception
            End Try
            If Not blnDechiffre Then
                Try
                    Dim MoteurAES As New AesEngine()
                    Dim NbTraites As Integer
                    Dim ModeCbc As New CbcBlockCipher(MoteurAES)
                    Dim Dechiffreur As New PaddedBufferedBlockCipher(ModeCbc, New ISO10126d2Padding())
                    Dim Cle As New KeyParameter(ClearKey)
                    Dim CleIV As New ParametersWithIV(Cle, ClearIV)
                    Dechiffreur.Init(False, CleIV)
                    lgClearData = Dechiffreur.GetOutputSize(btDonnees.Length)
                    ClearData = New Byte(lgClearData - 1) {}
                    NbTraites = Dechiffreur.ProcessBytes(btDonnees, ClearData, 0)
                    lgClearData = NbTraites + Dechiffreur.DoFinal(ClearData, NbTraites)
                    ReDim Preserve ClearData(lgClearData - 1)
                    blnDechiffre = True
                Catch ex As Exception
                    Throw ex
                End Try
            End If
            File.WriteAllBytes(PathBuffer, ClearData)
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog("Erreur lors du déchiffrement AES : " & ex.Message & ex.StackTrace)
            Return 61099
        End Try
        Return Retour
    End Function

    ''' <summary>
    ''' Returns the DER bytes of one of this client's certificates wrapped in X509Data. A CAPI
    ''' setting is decoded from Base64 in Certificate by FromBase64, and other non-PKCS12 types by
    ''' Convert.FromBase64String. PKCS12 loads the file with the cached password, machine key set
    ''' first and user key set on failure. A Type outside the three cases leaves X509Certificate as
    ''' Nothing.
    ''' </summary>
    Public Function ZaldaLix_GetCertificate(ByVal Type As ClsZALDALIX.TypeCertificat) As X509Data
        Dim Resultat As New X509Data()
        Dim btCertificat As Byte() = Nothing
        Select Case Type
            Case TypeCertificat.AUTH
                If Params_Auth.Type_Certificat = "CAPI" Then
                    btCertificat = FromBase64(Params_Auth.Certificate)
                ElseIf Params_Auth.Type_Certificat = "PKCS12" Then
                    Dim blnPasswordTrouve As Boolean = False
                    Dim strPassword As String = String.Empty
                    For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                        If ObjPassword.CertificateConfig.ToLower().Contains(Params_Auth.Path_Certificat.ToLower()) Then
                            strPassword = ObjPassword.password
                            blnPasswordTrouve = True
                            Exit For
                        End If
                    Next
                    If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
                    Try
                        ' Only RawData is kept from the loaded certificate.
                        btCertificat = New X509Certificate2(Params_Auth.Path_Certificat, strPassword, X509KeyStorageFlags.MachineKeySet Or X509KeyStorageFlags.Exportable).RawData
                    Catch ex As Exception
                        btCertificat = New X509Certificate2(Params_Auth.Path_Certificat, strPassword, X509KeyStorageFlags.Exportable).RawData
                    End Try
                Else
                    btCertificat = Convert.FromBase64String(Params_Auth.Certificate)
                End If
            Case TypeCertificat.SIG
                If Params_Sign.Type_Certificat = "CAPI" Then
                    btCertificat = FromBase64(Params_Sign.Certificate)
                ElseIf Params_Sign.Type_Certificat = "PKCS12" Then
                    Dim blnPasswordTrouve As Boolean = False
                    Dim strPassword As String = String.Empty
                    For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                        If ObjPassword.CertificateConfig.ToLower().Contains(Params_Sign.Path_Certificat.ToLower()) Then
                            strPassword = ObjPassword.password
                            blnPasswordTrouve = True
                            Exit For
                        End If
                    Next
                    If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
                    Try
                        btCertificat = New X509Certificate2(Params_Sign.Path_Certificat, strPassword, X509KeyStorageFlags.MachineKeySet Or X509KeyStorageFlags.Exportable).RawData
                    Catch ex As Exception
                        btCertificat = New X509Certificate2(Params_Sign.Path_Certificat, strPassword, X509KeyStorageFlags.Exportable).RawData
                    End Try
                Else
                    btCertificat = Convert.FromBase64String(Params_Sign.Certificate)
                End If
            Case TypeCertificat.ENCR
                If Params_Encr.Type_Certificat = "CAPI" Then
                    btCertificat = FromBase64(Params_Encr.Certificate)
                ElseIf Params_Encr.Type_Certificat = "PKCS12" Then
                    Dim blnPasswordTrouve As Boolean = False
                    Dim strPassword As String = String.Empty
                    For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
                        If ObjPassword.CertificateConfig.ToLower().Contains(Params_Encr.Path_Certificat.ToLower()) Then
                            strPassword = ObjPassword.password
                            blnPasswordTrouve = True
                            Exit For
                        End If
                    Next
                    If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
                    Try
                        btCertificat = New X509Certificate2(Params_Encr.Path_Certificat, strPassword, X509KeyStorageFlags.MachineKeySet Or X509KeyStorageFlags.Exportable).RawData
                    Catch ex As Exception
                        btCertificat = New X509Certificate2(Params_Encr.Path_Certificat, strPassword, X509KeyStorageFlags.Exportable).RawData
                    End Try
                Else
                    btCertificat = Convert.FromBase64String(Params_Encr.Certificate)
                End If
        End Select
        Resultat.X509Certificate = btCertificat
        Return Resultat
    End Function

    ''' <summary>
    ''' Parses the three certificate configs into Params_Sign, Params_Encr and Params_Auth, whatever
    ''' Usage is, then builds a ZALDALIX_EBICS section describing the certificate for Usage. Usage
    ''' must be "SIG", "AUTH" or "ENC"; anything else, or an unlisted certificate type, returns an
    ''' empty string. A missing key file or hardware certificate sets LastError and cr to 61099 and
    ''' calls GestionExceptionEBICS.
    ''' </summary>
    Public Function Read_Certificate_Config(ByRef myCLSEBICS As Classes_Teletransmission_EBICS.CLSEBICS, ByVal Usage As String) As String
        Dim strConfig As String = ""
        Params_Sign = New Classes_Teletransmission_EBICS.CLSParamCertificat(myCLSEBICS.Config_Cert_Sign)
        Params_Encr = New Classes_Teletransmission_EBICS.CLSParamCertificat(myCLSEBICS.Config_Cert_encr)
        Params_Auth = New Classes_Teletransmission_EBICS.CLSParamCertificat(myCLSEBICS.Config_Cert_Auth)
        Select Case Usage
            Case "SIG"
                Select Case Params_Sign.Type_Certificat
                    Case "PKCS12"
                        Dim strFichier As String = Params_Sign.Path_Certificat
                        If Not File.Exists(strFichier) Then
                            LastError = "Le fichier contenant les clés de signature est introuvable (" & strFichier & ")"
                            cr = CInt("61099")
                            GestionExceptionEBICS(cr, LastError)
                        End If
                        strConfig = "[ZALDALIX_EBICS]" & vbCrLf & "PROTOCOL=OSSL" & vbCrLf & "FORMAT=PKCS12" & vbCrLf & "KEYFILE.SIG=" & strFichier & vbCrLf & "DEFAULT=SIG" & vbCrLf & "CNM.TEST=3" & vbCrLf & "CNM.ENC=3" & vbCrLf & "CNM.AUTH=3" & vbCrLf & "MODULE=libeay32.dll" & vbCrLf
                    Case "PKCS11"
                        Dim strProvider As String = Params_Sign.Provider
                        ' With no provider configured, a default PKCS11 library path is written
                        ' into the section; for SIG and AUTH only this local copy changes.
                        If strProvider = "" Then strProvider = "C:\Program Files\Gemalto\Classic Client\BIN\GCLIB.DLL"
                        Dim strCN As String = Params_Sign.CN
                        Dim strComplement As String = ""
                        ' IsPKCS11CertificatePresent checks that the hardware certificate is
                        ' present; whatever it leaves in strComplement is appended at the end of
                        ' the section.
                        If Not IsPKCS11CertificatePresent(Params_Sign, strComplement) Then
                            LastError = "Impossible de trouver le certificat matériel (" & Params_Sign.CN & ")"
                            cr = CInt("61099")
                            GestionExceptionEBICS(cr, LastError)
                        End If
                        strConfig = "[ZALDALIX_EBICS]" & vbCrLf & "PROTOCOL=PK11" & vbCrLf & "PROVIDER=" & strProvider & vbCrLf & "VER=2" & vbCrLf & "OWNERID.SIG=" & strCN & vbCrLf & "KU.SIG=40" & vbCrLf & "SN.SIG=" & Params_Sign.SN & vbCrLf & "CNM.TEST=3" & vbCrLf & "CNM.ENC=3" & vbCrLf & "CNM.AUTH=3" & vbCrLf & "DEFAULT=SIG" & strComplement
                    Case "CAPI"
                        Dim strCN As String = Params_Sign.CN
                        strConfig = "[ZALDALIX_EBICS]" & vbCrLf & "PROTOCOL=CAPI" & vbCrLf & "VER=2" & vbCrLf & "OWNERID.SIG=" & strCN & vbCrLf & "KU.SIG=40" & vbCrLf & "SN.SIG=" & Params_Sign.SN & vbCrLf & "CNM.TEST=3" & vbCrLf & "CNM.ENC=3" & vbCrLf & "CNM.AUTH=3" & vbCrLf & "DEFAULT=SIG"
                End Select
            Case "AUTH"
                Select Case Params_Auth.Type_Certificat
                    Case "PKCS12"
                        ' For authentication the PKCS12 path is taken from the second
                        ' ";"-separated field of the raw config string, so the config must contain
                        ' at least one ";".
                        Dim strFichier As String = Split(myCLSEBICS.Config_Cert_Auth, ";")(1)
                        If Not File.Exists(strFichier) Then
                            LastError = "Le fichier contenant les clés d'authentification est introuvable (" & strFichier & ")"
                            cr = CInt("61099")
                            GestionExceptionEBICS(cr, LastError)
                        End If
                        strConfig = "[ZALDALIX_EBICS]" & vbCrLf & "PROTOCOL=OSSL" & vbCrLf & "FORMAT=PKCS12" & vbCrLf & "KEYFILE.AUTH=" & strFichier & vbCrLf & "DEFAULT=AUTH" & vbCrLf & "CNM.TEST=3" & vbCrLf & "CNM.ENC=3" & vbCrLf & "CNM.SIG=3" & vbCrLf & "MODULE=libeay32.dll" & vbCrLf
                    Case "PKCS11"
                        Dim strProvider As String = Params_Auth.Provider
                        If strProvider = "" Then strProvider = "C:\Program Files\Gemalto\Classic Client\BIN\GCLIB.DLL"
                        Dim strCN As String = Params_Auth.CN
                        Dim strComplement As String = ""
                        If Not IsPKCS11CertificatePresent(Params_Auth, strComplement) Then
                            LastError = "Impossible de trouver le certificat matériel (" & Params_Auth.CN & ")"
                            cr = CInt("61099")
                            GestionExceptionEBICS(cr, LastError)
                        End If
                        strConfig = "[ZALDALIX_EBICS]" & vbCrLf & "PROTOCOL=PK11" & vbCrLf & "PROVIDER=" & strProvider & vbCrLf & "VER=2" & vbCrLf & "OWNERID.AUTH=" & strCN & vbCrLf & "KU.AUTH=80" & vbCrLf & "SN.AUTH=" & Params_Auth.SN & vbCrLf & "CNM.TEST=3" & vbCrLf & "CNM.SIG=3" & vbCrLf & "CNM.ENC=3" & vbCrLf & "DEFAULT=AUTH" & strComplement
                    Case "CAPI"
                        Dim strCN As String = Params_Auth.CN
                        strConfig = "[ZALDALIX_EBICS]" & vbCrLf & "PROTOCOL=CAPI" & vbCrLf & "VER=2" & vbCrLf & "OWNERID.AUTH=" & strCN & vbCrLf & "KU.AUTH=80" & vbCrLf & "SN.AUTH=" & Params_Auth.SN & vbCrLf & "CNM.TEST=3" & vbCrLf & "CNM.SIG=3" & vbCrLf & "CNM.ENC=3" & vbCrLf & "DEFAULT=AUTH"
                End Select
            Case "ENC"
                Select Case Params_Encr.Type_Certificat
                    Case "PKCS12"
                        If Not File.Exists(Params_Encr.Path_Certificat) Then
                            LastError = "Le fichier contenant les clés de chiffrement est introuvable (" & Params_Encr.Path_Certificat & ")"
                            cr = CInt("61099")
                            GestionExceptionEBICS(cr, LastError)
                        End If
                        strConfig = "[ZALDALIX_EBICS]" & vbCrLf & "PROTOCOL=OSSL" & vbCrLf & "FORMAT=PKCS12" & vbCrLf & "KEYFILE.ENC=" & Params_Encr.Path_Certificat & vbCrLf & "DEFAULT=ENC" & vbCrLf & "CNM.TEST=3" & vbCrLf & "CNM.AUTH=3" & vbCrLf & "CNM.SIG=3" & vbCrLf & "MODULE=libeay32.dll" & vbCrLf
                    Case "PKCS11"
                        ' Unlike SIG and AUTH, the default library path is written into
                        ' Params_Encr.Provider itself, so it stays on the parameters after this
                        ' call.
                        If Params_Encr.Provider = "" Then Params_Encr.Provider = "C:\Program Files\Gemalto\Classic Client\BIN\GCLIB.DLL"
                        Dim strComplement As String = ""
                        If Not IsPKCS11CertificatePresent(Params_Encr, strComplement) Then
                            LastError = "Impossible de trouver le certificat matériel (" & Params_Encr.CN & ")"
                            cr = CInt("61099")
                            GestionExceptionEBICS(cr, LastError)
                        End If
                        strConfig = "[ZALDALIX_EBICS]" & vbCrLf & "PROTOCOL=PK11" & vbCrLf & "PROVIDER=" & Params_Encr.Provider & vbCrLf & "VER=2" & vbCrLf & "OWNERID.ENC=" & Params_Encr.CN & vbCrLf & "KU.ENC=20" & vbCrLf & "SN.ENC=" & Params_Encr.SN & vbCrLf & "CNM.TEST=3" & vbCrLf & "CNM.SIG=3" & vbCrLf & "CNM.AUTH=3" & vbCrLf & "DEFAULT=ENC" & strComplement
                    Case "CAPI"
                        strConfig = "[ZALDALIX_EBICS]" & vbCrLf & "PROTOCOL=CAPI" & vbCrLf & "VER=2" & vbCrLf & "OWNERID.ENC=" & Params_Encr.CN & vbCrLf & "KU.ENC=20" & vbCrLf & "SN.ENC=" & Params_Encr.SN & vbCrLf & "CNM.TEST=3" & vbCrLf & "CNM.SIG=3" & vbCrLf & "CNM.AUTH=3" & vbCrLf & "DEFAULT=ENC"
                End Select
        End Select
        Return strConfig
    End Function

    ''' <summary>
    ''' Walks the current user's personal certificate store and reads each certificate's key usage,
    ''' basic constraints, subject key identifier and enhanced key usage extensions. The only
    ''' visible effect is each subject key identifier written to the console. The second loop
    ''' matches extensions by OID friendly name, which Windows localises, so the French and English
    ''' names here match only where they are reported in that language.
    ''' </summary>
    Public Sub Liste_Certificat_CAPI()
        Dim Magasin As New X509Store("MY", StoreLocation.CurrentUser)
        Magasin.Open(OpenFlags.OpenExistingOnly)
        Dim Certificats As X509Certificate2Collection = Magasin.Certificates
        Dim i As Integer
        Dim ExtensionUtilisation As X509KeyUsageExtension
        For Each Certificat As X509Certificate2 In Certificats
            For Each ExtensionCert As System.Security.Cryptography.X509Certificates.X509Extension In Certificat.Extensions
                If ExtensionCert.Oid.Value = "2.5.29.15" Then ExtensionUtilisation = CType(ExtensionCert, X509KeyUsageExtension)
            Next
        Next
        Dim UtilisationCle As X509KeyUsageExtension
        Dim ContraintesBase As X509BasicConstraintsExtension
        Dim IdentifiantCle As X509SubjectKeyIdentifierExtension
        Dim UtilisationAvancee As X509EnhancedKeyUsageExtension
        Dim ListeOids As OidCollection
        For i = 0 To Certificats.Count - 1
            For Each ExtensionCert As System.Security.Cryptography.X509Certificates.X509Extension In Certificats(i).Extensions
                If ExtensionCert.Oid.FriendlyName = "Utilisation de la clé" Then UtilisationCle = CType(ExtensionCert, X509KeyUsageExtension)
                If ExtensionCert.Oid.FriendlyName = "Basic Constraints" Then ContraintesBase = CType(ExtensionCert, X509BasicConstraintsExtension)
                If ExtensionCert.Oid.FriendlyName = "Subject Key Identifier" Then
                    IdentifiantCle = CType(ExtensionCert, X509SubjectKeyIdentifierExtension)
                    Console.WriteLine(IdentifiantCle.SubjectKeyIdentifier)
                End If
                If ExtensionCert.Oid.FriendlyName = "Utilisation avancée de la clé" Then
                    UtilisationAvancee = CType(ExtensionCert, X509EnhancedKeyUsageExtension)
                    ListeOids = UtilisationAvancee.EnhancedKeyUsages
                End If
            Next
        Next
        Magasin.Close()
    End Sub

    ''' <summary>
    ''' Creates the three key files for a profile on a bare instance and returns a summary listing
    ''' them. The paths are passed in sign, encryption, authentication order to match
    ''' ZaldaLix_Generate_Certificate's parameters. The default password here is "0", not that
    ''' method's empty default. A nonzero status becomes an exception carrying the code.
    ''' </summary>
    Public Function Generation_Certificat_X509(ByVal Profil As String, ByVal Cert_Sign As String, ByVal Cert_Auth As String, ByVal Cert_Encr As String, Optional ByVal password As String = "0") As String
        Dim Retour As Integer = 0
        Dim MyZaldaLix As New ClsZALDALIX()
        Retour = MyZaldaLix.ZaldaLix_Generate_Certificate(Profil, Cert_Sign, Cert_Encr, Cert_Auth, password)
        MyZaldaLix.Close()
        If Retour <> 0 Then Throw New Exception("Erreur lors de la création des certificats. Code d'erreur : " & Retour)
        Return "Certificats Générés : " & vbCrLf & " - " & Cert_Sign & vbCrLf & " - " & Cert_Auth & vbCrLf & " - " & Cert_Encr
    End Function

    ''' <summary>
    ''' Signs a precomputed hash with a certificate from the current user's personal store, found by
    ''' exact comparison of its Base64 DER with Cert_To_Use_b64. An RSA key signs with PKCS#1 v1.5
    ''' and SHA-256, so HashTosign must be a SHA-256 digest; otherwise an ECDSA key signs the hash
    ''' directly. Returns 0, 1000 for an empty store, or -1 on failure.
    ''' </summary>
    Public Function SignatureCAPI(ByRef HashTosign As Byte(), ByVal Cert_To_Use_b64 As String, ByRef lgSignature As Integer, ByRef Signature As Byte()) As Integer
        Dim Magasin As X509Store = Nothing
        Dim blnMagasinOuvert As Boolean = False
        Try
            Dim Certificats As X509Certificate2Collection
            Dim CertificatTrouve As X509Certificate2
            Dim strOidClePublique As String
            Dim AlgoHash As HashAlgorithmName
            Magasin = New X509Store(StoreName.My, StoreLocation.CurrentUser)
            Try
                Magasin.Open(OpenFlags.OpenExistingOnly)
                blnMagasinOuvert = True
            Catch ex As Exception
                GestionLogs.Ecrit_Log_Exception("[SignatureCAPI] Impossible d'ouvrir le magasin de certificats : " & ex.Message & ex.StackTrace)
                Return -1
            End Try
            Certificats = Magasin.Certificates
            If Certificats.Count = 0 Then
                Ecrit_Log_DEBUG("[SignatureCAPI] Aucun certificat dans le magasin")
                Return 1000
            End If
            Ecrit_Log_DEBUG("[SignatureCAPI] Recherche du certificat par RawData base64")
            CertificatTrouve = Nothing
            For Each Certificat As X509Certificate2 In Certificats
                If Convert.ToBase64String(Certificat.RawData) = Cert_To_Use_b64 Then
                    CertificatTrouve = Certificat
                    Exit For
                End If
            Next
            If CertificatTrouve Is Nothing Then
                Ecrit_Log_DEBUG("[SignatureCAPI] Certificat non trouvé.")
                Throw New Exception("Le certificat n'a pas été trouvé")
            End If
            If Not CertificatTrouve.HasPrivateKey Then
                Ecrit_Log_DEBUG("[SignatureCAPI] Le certificat ne possède pas de clé privée.")
                Throw New CryptographicException("Le certificat ne possède pas de clé privée.")
            End If
            strOidClePublique = Nothing
            If CertificatTrouve.PublicKey IsNot Nothing AndAlso CertificatTrouve.PublicKey.Oid IsNot Nothing Then strOidClePublique = CertificatTrouve.PublicKey.Oid.Value
            Ecrit_Log_DEBUG(String.Format("[SignatureCAPI] OID clé publique = {0}", If(strOidClePublique, "<inconnu>")))
            Ecrit_Log_DEBUG(String.Format("[SignatureCAPI] HasPrivateKey = {0}", CertificatTrouve.HasPrivateKey))
            AlgoHash = HashAlgorithmName.SHA256
            ' RSA is tried first; GetRSAPrivateKey returns Nothing for a non-RSA key, and the code
            ' then moves on to ECDSA.
            Using CleRSA As RSA = CertificatTrouve.GetRSAPrivateKey()
                If CleRSA IsNot Nothing Then
                    Ecrit_Log_DEBUG("[SignatureCAPI] Clé privée RSA trouvée. Signature PKCS#1 v1.5 / SHA-256.")
                    Dim btSignature As Byte() = CleRSA.SignHash(HashTosign, AlgoHash, RSASignaturePadding.Pkcs1)
                    Signature = btSignature
                    lgSignature = btSignature.Length
                    Ecrit_Log_DEBUG("[SignatureCAPI] Signature RSA OK. Taille = " & lgSignature.ToString())
                    Return 0
                End If
            End Using
            Using CleECDsa As ECDsa = CertificatTrouve.GetECDsaPrivateKey()
                If CleECDsa IsNot Nothing Then
                    Ecrit_Log_DEBUG("[SignatureCAPI] Clé privée ECDSA trouvée. Signature ECDSA / SHA-256.")
                    ' The .NET ECDSA signer returns r and s concatenated at fixed width rather
                    ' than as a DER structure.
                    Dim btSignature As Byte() = CleECDsa.SignHash(HashTosign)
                    Signature = btSignature
                    lgSignature = btSignature.Length
                    Ecrit_Log_DEBUG("[SignatureCAPI] Signature ECDSA OK. Taille = " & lgSignature.ToString())
                    Return 0
                End If
            End Using
            Ecrit_Log_DEBUG("[SignatureCAPI] Algorithme de clé non pris en charge (ni RSA, ni ECDSA) ou clé privée inaccessible.")
            Throw New CryptographicException("Clé privée introuvable ou algorithme non pris en charge (RSA/ECDSA).")
        Catch ex As CryptographicException
            Ecrit_Log_DEBUG("[SignatureCAPI] CryptographicException : " & ex.Message & ex.StackTrace)
            GestionLogs.Ecrit_Log_Exception("Exception Crypto lors de la tentative de signature : " & ex.Message & ex.StackTrace)
            Global_CLSTeletransmissionEBICS.cr = -1
            Global_CLSTeletransmissionEBICS.Liste_Erreurs = ex.Message
            Return -1
        Catch ex As Exception
            Ecrit_Log_DEBUG("[SignatureCAPI] Exception : " & ex.Message & ex.StackTrace)
            GestionLogs.Ecrit_Log_Exception("Exception lors de la tentative de signature : " & ex.Message & ex.StackTrace)
            GestionExceptionEBICS(-1, ex.Message)
            Return -1
        Finally
            ' The store is closed only if it was opened, and a failing Close cannot replace the
            ' result already returned.
            Try
                If blnMagasinOuvert AndAlso Magasin IsNot Nothing Then Magasin.Close()
            Catch ex As Exception
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Signs a SHA-256 hash with the private key of the PKCS#12 file named by
    ''' Params_Sign.Path_Certificat. The key is exported as XML into a new RSA provider and signs
    ''' with PKCS#1 v1.5. The password comes from the cache as in the other PKCS12 helpers. Returns
    ''' 0, or -1 after logging, which makes ZaldaLix_Generate_Signature retry with BouncyCastle.
    ''' </summary>
    Public Function SignaturePKCS12(ByRef HashTosign As Byte(), ByVal Cert_To_Use_b64 As String, ByRef lgSignature As Integer, ByRef Signature As Byte()) As Integer
        Dim strChemin As String = Params_Sign.Path_Certificat
        Dim blnPasswordTrouve As Boolean = False
        Dim strPassword As String = String.Empty
        For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
            If ObjPassword.CertificateConfig.ToLower().Contains(Params_Sign.Path_Certificat.ToLower()) Then
                strPassword = ObjPassword.password
                blnPasswordTrouve = True
                Exit For
            End If
        Next
        If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
        Dim Certificat As X509Certificate2 = Nothing
        Try
            Dim strClePriveeXml As String
            Try
                Certificat = New X509Certificate2(strChemin, strPassword, X509KeyStorageFlags.MachineKeySet Or X509KeyStorageFlags.Exportable)
            Catch ex As Exception
                Certificat = New X509Certificate2(strChemin, strPassword, X509KeyStorageFlags.Exportable)
            End Try
            ' The private key is exported with its private parameters so the fresh provider can
            ' sign with it.
            strClePriveeXml = Certificat.PrivateKey.ToXmlString(True)
            Using RsaProvider As New RSACryptoServiceProvider()
                RsaProvider.FromXmlString(strClePriveeXml)
                Signature = RsaProvider.SignHash(HashTosign, CryptoConfig.MapNameToOID("SHA256"))
                lgSignature = Signature.Length
                Return 0
            End Using
        Catch ex As Exception
            GestionLogs.Ecrit_Log_Exception(String.Format("SignaturePKCS12 > Erreur > {0} {1}", ex.Message, ex.StackTrace))
            Return -1
        Finally
            If Certificat IsNot Nothing Then Certificat.Reset()
        End Try
    End Function

    ''' <summary>
    ''' BouncyCastle signer for a file. The first key entry of the signature PKCS#12 file signs with
    ''' SHA256withRSA while the file is fed in filtered chunks of 1,000,001 bytes, so the signature
    ''' covers the same bytes as the hash path. Returns 0, or -1 after logging.
    ''' </summary>
    Public Function SignaturePKCS12Bouncy(ByVal strPathFichierAsigner As String, ByVal Cert_To_Use_b64 As String, ByRef lgSignature As Integer, ByRef Signature As Byte()) As Integer
        Dim strChemin As String = Params_Sign.Path_Certificat
        Dim blnPasswordTrouve As Boolean = False
        Dim strPassword As String = String.Empty
        For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
            If ObjPassword.CertificateConfig.ToLower().Contains(Params_Sign.Path_Certificat.ToLower()) Then
                strPassword = ObjPassword.password
                blnPasswordTrouve = True
                Exit For
            End If
        Next
        If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
        Dim FluxFichier As FileStream = Nothing
        Try
            Dim FluxCertificat As New FileStream(strChemin, FileMode.Open, FileAccess.Read)
            Dim Magasin As New Pkcs12Store(FluxCertificat, CType(strPassword, Char()))
            Dim CleRSA As RsaKeyParameters = Nothing
            Dim Signataire As ISigner
            Dim btLecture As Byte()
            Dim NbLus As Integer
            For Each strAlias As String In Magasin.Aliases
                If Magasin.IsKeyEntry(strAlias) Then
                    CleRSA = CType(Magasin.GetKey(strAlias).Key, RsaKeyParameters)
                    Exit For
                End If
            Next
            ' SHA256withRSA lets the signer hash as data arrives, so the file never has to be held
            ' in memory at once.
            Signataire = SignerUtilities.GetSigner("SHA256withRSA")
            Signataire.Init(True, CleRSA)
            btLecture = New Byte(1000000) {}
            NbLus = 0
            FluxFichier = New FileStream(strPathFichierAsigner, FileMode.Open, FileAccess.Read)
            Do
                NbLus = FluxFichier.Read(btLecture, 0, btLecture.Length)
                If NbLus > 0 Then
                    If NbLus < btLecture.Length Then ReDim Preserve btLecture(NbLus - 1)
                    Dim btFiltre As Byte() = Filtrage_char_EBICS(btLecture)
                    Signataire.BlockUpdate(btFiltre, 0, btFiltre.Length)
                    btFiltre = Nothing
                    GC.Collect()
                End If
            Loop While NbLus <> 0
            Signature = Signataire.GenerateSignature()
            lgSignature = Signature.Length
            Return 0
        Catch ex As Exception
            GestionLogs.Ecrit_Log_Exception(String.Format("SignaturePKCS12 > Erreur > {0} {1}", ex.Message, ex.StackTrace))
            Return -1
        Finally
            If FluxFichier IsNot Nothing Then FluxFichier.Close()
        End Try
    End Function

    ''' <summary>
    ''' Shared BouncyCastle counterpart of Signature_RSA. The first key entry of the PKCS#12 file
    ''' signs btDataToSign with SHA256withRSA, the signer hashing the data itself, while Hash
    ''' receives a separate SHA-256 of the same data. It follows the same convention: False on
    ''' success, True on failure.
    ''' </summary>
    Public Shared Function Signature_RSA_Bouncy(ByVal btDataToSign As Byte(), ByVal Path_Certificat As String, ByRef lgSignature As Integer, ByRef Signature As Byte(), ByRef lgHash As Integer, ByRef Hash As Byte()) As Boolean
        Dim blnPasswordTrouve As Boolean = False
        Dim strPassword As String = String.Empty
        For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
            If ObjPassword.CertificateConfig.ToLower().Contains(Path_Certificat.ToLower()) Then
                strPassword = ObjPassword.password
                blnPasswordTrouve = True
                Exit For
            End If
        Next
        If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
        Try
            Dim FluxCertificat As FileStream
            Dim Magasin As Pkcs12Store
            Dim CleRSA As RsaKeyParameters
            Dim Signataire As ISigner
            Using Sha As New SHA256Managed()
                Hash = Sha.ComputeHash(btDataToSign)
            End Using
            lgHash = Hash.Length
            FluxCertificat = New FileStream(Path_Certificat, FileMode.Open, FileAccess.Read)
            Magasin = New Pkcs12Store(FluxCertificat, CType(strPassword, Char()))
            CleRSA = Nothing
            For Each strAlias As String In Magasin.Aliases
                If Magasin.IsKeyEntry(strAlias) Then
                    CleRSA = CType(Magasin.GetKey(strAlias).Key, RsaKeyParameters)
                    Exit For
                End If
            Next
            Signataire = SignerUtilities.GetSigner("SHA256withRSA")
            Signataire.Init(True, CleRSA)
            Signataire.BlockUpdate(btDataToSign, 0, btDataToSign.Length)
            Signature = Signataire.GenerateSignature()
            lgSignature = Signature.Length
            Return False
        Catch ex As Exception
            GestionLogs.Ecrit_Log_Exception(String.Format("SignaturePKCS12Bouncy > Erreur > {0} {1}", ex.Message, ex.StackTrace))
            Return True
        Finally
            GC.Collect()
        End Try
    End Function

    ''' <summary>
    ''' In-memory BouncyCastle signer. It filters bFichierAsigner, signs it with the first key entry
    ''' of the signature PKCS#12 file using SHA256withRSA, and stores the result in Signature.
    ''' Returns 0, or -1 after logging.
    ''' </summary>
    Public Function SignaturePKCS12Bouncy(ByRef bFichierAsigner As Byte(), ByVal Cert_To_Use_b64 As String, ByRef lgSignature As Integer, ByRef Signature As Byte()) As Integer
        Dim strChemin As String = Params_Sign.Path_Certificat
        Dim blnPasswordTrouve As Boolean = False
        Dim strPassword As String = String.Empty
        For Each ObjPassword As Classes_Teletransmission_EBICS.CLSPassword In gListeClsPassword
            If ObjPassword.CertificateConfig.ToLower().Contains(Params_Sign.Path_Certificat.ToLower()) Then
                strPassword = ObjPassword.password
                blnPasswordTrouve = True
                Exit For
            End If
        Next
        If Not blnPasswordTrouve AndAlso gListeClsPassword.Count > 0 Then strPassword = gListeClsPassword(0).password
        Try
            Dim FluxCertificat As New FileStream(strChemin, FileMode.Open, FileAccess.Read)
            Dim Magasin As New Pkcs12Store(FluxCertificat, CType(strPassword, Char()))
            Dim CleRSA As RsaKeyParameters = Nothing
            Dim Signataire As ISigner
            Dim btFiltre As Byte()
            For Each strAlias As String In Magasin.Aliases
                If Magasin.IsKeyEntry(strAlias) Then
                    CleRSA = CType(Magasin.GetKey(strAlias).Key, RsaKeyParameters)
                    Exit For
                End If
            Next
            Signataire = SignerUtilities.GetSigner("SHA256withRSA")
            Signataire.Init(True, CleRSA)
            btFiltre = Filtrage_char_EBICS(bFichierAsigner)
            Signataire.BlockUpdate(btFiltre, 0, btFiltre.Length)
            Signature = Signataire.GenerateSignature()
            btFiltre = Nothing
            Return 0
        Catch ex As Exception
            GestionLogs.Ecrit_Log_Exception(String.Format("SignaturePKCS12Bouncy > Erreur > {0} {1}", ex.Message, ex.StackTrace))
            Return -1
        Finally
            GC.Collect()
        End Try
    End Function

End Class
