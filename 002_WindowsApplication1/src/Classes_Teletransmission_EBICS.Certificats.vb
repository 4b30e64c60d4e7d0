Imports XmlSecLib
Imports System.Security.Cryptography.Xml
Imports System.IO
Imports System.Security.Cryptography
Imports TurboDLL
Imports System.Security.Cryptography.X509Certificates
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Net.Mime.MediaTypeNames

Imports Org.BouncyCastle
Imports Org.BouncyCastle.Asn1
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Crypto
Imports System.Linq
Imports Org.BouncyCastle.X509
Imports System.Runtime.CompilerServices
Imports Org.BouncyCastle.Utilities.Encoders
Imports System.Reflection
Imports Pkcs11Interop.HighLevelAPI
Imports Pkcs11Interop.Common
Imports Pkcs11Interop
Imports Org.BouncyCastle.Asn1.Pkcs

Imports System.Security.Cryptography.X509Certificates.X509Certificate2
Imports Org.BouncyCastle.Utilities.Agreement
Imports HashAlgorithm = System.Security.Cryptography.HashAlgorithm
Imports System.Security.AccessControl




Partial Public Module Classes_Teletransmission_EBICS

#Region "Structures"

    Partial Public Class CLSEBICSBank
        Public HostId As String
        Public URL As String 'base exacte du serveur
        Public X509Auth As X509Data
        Public X509Encr As X509Data
        ''' <summary>
        ''' These three defaults are the EBICS version codes for the bank's signature, encryption
        ''' and authentication schemes; they stay as set here unless a caller overwrites them.
        ''' </summary>
        Public SignatureVersion As String = "A005"
        Public EncryptionVersion As String = "E002"
        Public AuthentificationVersion As String = "X002"
    End Class

    ''' <summary>
    ''' Holds the subscriber's identifiers, its three certificates and the per-usage certificate
    ''' configuration strings. The parameterless constructor leaves every certificate empty.
    ''' </summary>
    Public Class CLSEBICSClient
        Public PartnerId As String
        Public UserId As String
        Public X509Sign As X509Data
        Public X509Auth As X509Data
        Public X509Encr As X509Data
        Public AlgoSignature As String = "A005"
        Public AlgoEncryption As String = "E002"
        Public AlgoAuthentification As String = "X002"
        Public Config_Cert_Sign As String
        Public Config_Cert_Auth As String
        Public Config_Cert_Encr As String

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Loads the signature, authentication and encryption certificates through the shared
        ''' GblClsZALDALIX instance, in that order. Each ZaldaLix_GetCertificate call is preceded by
        ''' a Reinit for the same usage ("SIG", "AUTH", "ENC"), so the instance is switched to that
        ''' usage before the certificate is read.
        ''' </summary>
        Public Sub New(_PartnerId As String, _UserId As String)
            PartnerId = _PartnerId
            UserId = _UserId

            ' Reinit must run before the matching ZaldaLix_GetCertificate. Dropping it would read
            ' the certificate for whichever usage the instance was last set to.
            Classes_Teletransmission_EBICS.GblClsZALDALIX.Reinit(Global_CLSTeletransmissionEBICS, "SIG")
            X509Sign = GblClsZALDALIX.ZaldaLix_GetCertificate(ClsZALDALIX.TypeCertificat.SIG)
            Classes_Teletransmission_EBICS.GblClsZALDALIX.Reinit(Global_CLSTeletransmissionEBICS, "AUTH")
            X509Auth = GblClsZALDALIX.ZaldaLix_GetCertificate(ClsZALDALIX.TypeCertificat.AUTH)
            Classes_Teletransmission_EBICS.GblClsZALDALIX.Reinit(Global_CLSTeletransmissionEBICS, "ENC")
            X509Encr = GblClsZALDALIX.ZaldaLix_GetCertificate(ClsZALDALIX.TypeCertificat.ENCR)
        End Sub

        ''' <summary>
        ''' Same sequence as the two-argument constructor, but on a caller-supplied instance rather
        ''' than the global one. That instance ends up reinitialised for "ENC", the last usage
        ''' loaded.
        ''' </summary>
        Public Sub New(_PartnerId As String, _UserId As String, ByRef _CLS_EASIT As ClsZALDALIX)
            PartnerId = _PartnerId
            UserId = _UserId

            _CLS_EASIT.Reinit(Global_CLSTeletransmissionEBICS, "SIG")
            X509Sign = _CLS_EASIT.ZaldaLix_GetCertificate(ClsZALDALIX.TypeCertificat.SIG)
            _CLS_EASIT.Reinit(Global_CLSTeletransmissionEBICS, "AUTH")
            X509Auth = _CLS_EASIT.ZaldaLix_GetCertificate(ClsZALDALIX.TypeCertificat.AUTH)
            _CLS_EASIT.Reinit(Global_CLSTeletransmissionEBICS, "ENC")
            X509Encr = _CLS_EASIT.ZaldaLix_GetCertificate(ClsZALDALIX.TypeCertificat.ENCR)
        End Sub

    End Class

    ''' <summary>
    ''' Carries the state of one EBICS exchange: both parties, the order identity and attributes,
    ''' the clear data, its segments and transaction key, the transaction ID returned for the order,
    ''' and the errors collected along the way.
    ''' </summary>
    Public Class CLSTeletransmissionEBICS
        Public Client As CLSEBICSClient
        Public ClientNew As CLSEBICSClient
        Public Serveur As CLSEBICSBank
        Public FileFormat As String
        ''' <summary>
        ''' Each new instance takes a fresh order identifier from Generate_Order_Id when it is
        ''' constructed, not when the order is sent.
        ''' </summary>
        Public OrderId As String = Generate_Order_Id()
        Public OrderType As OrderTType
        ''' <summary>
        ''' Orders default to the DZHNN attribute unless a caller sets another one.
        ''' </summary>
        Public OrderAttribute As OrderAttributeType = OrderAttributeType.DZHNN
        Public Parameters As List(Of Parameter)
        Public FileCountry As String = "FR"
        Public NomFichier As String
        Public ClearData() As Byte
        Public NumSegmentsTotal As Integer
        Public TransactionKey() As Byte
        Public TabSegments As New List(Of String)
        Public TransactionID As Byte()
        Public Operation As Communication.TOperation
        Public Liste_Erreurs As String = ""
        Public cr As Integer = 0 'utilisé pour déterminer si un certificat doit être regénéré suite à un échec ddes n mise à jour de certificat
    End Class

    ''' <summary>
    ''' Pairs the segment list of an order with the transaction key that goes with those segments,
    ''' so the two can be passed around together.
    ''' </summary>
    Public Class ClsEBICSOrderData
        Public TabSegments As New List(Of String)
        Public TransactionKey() As Byte

    End Class

#End Region

    ''' <summary>
    ''' Checks, and creates where needed, the certificates configured for a profile. The branch is
    ''' chosen by the signature certificate's type. PKCS12 offers the generation dialog when no
    ''' certificate file exists. PKCS11 asks for the token PIN and checks it, then requires PKCS12
    ''' authentication and encryption files to open with that PIN. CAPI requires those files to open
    ''' with an empty password. Every failure goes through GestionExceptionEBICS with LastError
    ''' filled, and the ClsZALDALIX instance is closed in every case.
    ''' </summary>
    Public Function Initialisation_Certificat(ByRef myclsEBICS As CLSEBICS) As Integer
        Dim intret As Integer = 0
        Dim ClsZALDALIX As New ClsZALDALIX
        Try

            ' Each configuration string is parsed separately, because the three usages may have
            ' different certificate types. The branch below uses only the signature type; the auth
            ' and encryption types are checked inside it.
            Dim CLSPAram_Sign As New CLSParamCertificat(myclsEBICS.Config_Cert_Sign)
            Dim CLSPAram_encr As New CLSParamCertificat(myclsEBICS.Config_Cert_encr)
            Dim CLSPAram_Auth As New CLSParamCertificat(myclsEBICS.Config_Cert_Auth)

            ' When Tests.ForcePKCS11 is set, the signature is handled as PKCS11 whatever its
            ' configuration says.
            If Tests.ForcePKCS11 = True Then
                'FORCER PKCS#11 OK 
                CLSPAram_Sign.Type_Certificat = "PKCS11"
            End If
            Select Case CLSPAram_Sign.Type_Certificat
                Case "PKCS12"
                    'verification existence de chaque certificat 
                    Dim PathCertificat_Auth As String = Split(myclsEBICS.Config_Cert_Auth, ";")(1)
                    ' The file path is the second ";"-separated field of each configuration
                    ' string. For "X;C:\certs\sign.p12" it is C:\certs\sign.p12. A string without
                    ' a ";" makes this index out of range.
                    Dim PathCertificat_Sign As String = Split(myclsEBICS.Config_Cert_Sign, ";")(1)
                    Dim PathCertificat_Encr As String = Split(myclsEBICS.Config_Cert_encr, ";")(1)
                    ' The generation dialog opens only when all three files are missing. If even
                    ' one of them exists, nothing is generated here.
                    If Not System.IO.File.Exists(PathCertificat_Sign) AndAlso Not System.IO.File.Exists(PathCertificat_Auth) AndAlso Not System.IO.File.Exists(PathCertificat_Encr) Then
                        Dim FrmModalForm As New ClsModalForm(ClsModalForm.Type_Form.TypeFormGenerationCertificat, myclsEBICS, FrmDialogCommunication)
                        Select Case FrmModalForm.ShowDialog()
                            Case Windows.Forms.DialogResult.OK
                                ' The success message is skipped during automatic renewal, so no
                                ' dialog waits for a user.
                                If isRenouvellementAutoHCS = False Then
                                    Dim msgbox As New ClsModalMsgBox("Génération des certiticats", "La génération des certificats a réussi", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                    FrmDialogCommunication.ShowModalMsgBoxDialog(msgbox)
                                    ' ShowModalMsgBoxDialog hands the box to the form. This thread
                                    ' then polls every 100 ms until gBlnAttenteForm goes back to
                                    ' False.
                                    While FrmDialogCommunication.gBlnAttenteForm
                                        Threading.Thread.Sleep(100)
                                    End While
                                End If
                            Case Windows.Forms.DialogResult.Cancel
                                ClsZALDALIX.LastError = "Annulation de la création de certificat"
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                            Case Else
                                ClsZALDALIX.LastError = "Problème lors de la génération des certificats"
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                        End Select
                    End If
                Case "PKCS11"
                    'saisie du mot de passe
                    Dim Password_Form As String = ""
                    ' The configured signature certificate text is copied to the profile only when
                    ' it is non-empty. Later lines match the token's certificates against this
                    ' same text.
                    If CLSPAram_Sign.Certificate <> "" Then
                        myclsEBICS.Cert_Sign_X509 = CLSPAram_Sign.Certificate
                    End If

                    ' idx counts attempts only for the "essai idx/3" message. The loop itself has
                    ' no limit of its own: it stops on a correct PIN, or hands off to
                    ' GestionExceptionEBICS when the PIN check asks for that.
                    Dim idx As Integer = 0
                    While True
                        idx = idx + 1


                        ' Progress code -2 asks the form thread to show the password form for this
                        ' profile.
                        FrmDialogCommunication.bgwCommunication.ReportProgress(-2, myclsEBICS)

                        ' The flag is set here, and the wait that follows ends only when another
                        ' part of the program sets it back to False after the password form has
                        ' closed.
                        FrmDialogCommunication.gBlnAttenteForm = True
                        While FrmDialogCommunication.gBlnAttenteForm
                            Threading.Thread.Sleep(100)
                        End While

                        ' Any result other than OK is handled as a user cancellation.
                        Select Case FrmDialogCommunication.MyFormPassword.DialogResult
                            Case System.Windows.Forms.DialogResult.OK
                                Password_Form = FrmDialogCommunication.MyFormPassword.Password_Form
                            Case Else
                                'Cancel
                                ClsZALDALIX.LastError = Traduire("Annulation Utilisateur")
                                GestionExceptionEBICS(100001, Traduire("Annulation Utilisateur"))
                        End Select

                        Dim lastError As String = String.Empty
                        ' The token is listed again on each attempt, so a device plugged in
                        ' between attempts is picked up.
                        Dim ListeCertPKCS11 As List(Of CertPKCS11) = PKCS11Helper.GetListeAllCertificats(lastError)
                        ' A listing error stops the process only when no certificate was found at
                        ' all. With some certificates returned, the error is logged at severity 2
                        ' and processing goes on.
                        If Not String.IsNullOrEmpty(lastError) AndAlso ListeCertPKCS11.Count = 0 Then
                            Throw New Exception($"Erreur lors de la récupération des certificats PKCS11 : {lastError}")
                        ElseIf Not String.IsNullOrEmpty(lastError) Then
                            AddErreurSev2ToLog($"GetListeAllCertificats > Erreur non bloquante : {lastError}")
                        End If

                        ' The match is an exact string comparison between the token certificate's
                        ' RawData and the configured certificate text, so any difference in
                        ' encoding or whitespace means no match.
                        Dim CertPKCS11_CurrentCertificate As CertPKCS11 = Nothing
                        For Each Certificate As CertPKCS11 In ListeCertPKCS11
                            If Certificate.RawData.Equals(CLSPAram_Sign.Certificate) Then
                                CertPKCS11_CurrentCertificate = Certificate
                                Exit For
                            End If

                        Next
                        ' The error message quotes only the first 50 characters of the configured
                        ' certificate.
                        If CertPKCS11_CurrentCertificate Is Nothing Then
                            Throw New Exception($"Le certificat {Microsoft.VisualBasic.Left(CLSPAram_Sign.Certificate, 50)}... est introuvable")
                        End If

                        ' isCodePinCorrect may set forceSupprCerts. It decides whether a wrong PIN
                        ' ends the process or leads to another prompt.
                        Dim forceSupprCerts As Boolean = False
                        Dim isPasswordOK_SIG As Boolean = PKCS11Helper.isCodePinCorrect(CertPKCS11_CurrentCertificate.CheminDLL, Password_Form, CLSPAram_Sign.Certificate, forceSupprCerts)
                        If isPasswordOK_SIG = True Then
                            'mot de passe correct on peut continuer
                            Exit While
                        Else
                            'password erroné 
                            Dim msgbox As New ClsModalMsgBox("Mot de passe erroné", $"Mot de passe erroné (essai {idx}/3)", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ' The wrong-PIN box is shown modally, and the thread waits on
                            ' gBlnAttenteForm as for the other dialogs.
                            FrmDialogCommunication.ShowModalMsgBoxDialog(msgbox)
                            While FrmDialogCommunication.gBlnAttenteForm
                                Threading.Thread.Sleep(100)
                            End While

                            ClsZALDALIX.LastError = "Mot de passe erroné"
                            intret = 103
                            ' When the PIN check requests it, code 103 goes to
                            ' GestionExceptionEBICS. Otherwise intret is cleared and the user is
                            ' asked again.
                            If forceSupprCerts = True Then
                                GestionExceptionEBICS(intret, ClsZALDALIX.LastError)
                            Else
                                intret = 0
                                'on repose la question 
                                Continue While
                            End If
                        End If
                    End While

                    ' The accepted PIN is kept in gListeClsPassword together with the profile and
                    ' the signature configuration, so later steps can reuse it without asking
                    ' again.
                    Dim MyPassword As New CLSPassword
                    With MyPassword
                        .password = Password_Form
                        .profil = myclsEBICS.Profil
                        .CertificateConfig = myclsEBICS.Config_Cert_Sign
                    End With
                    ' Entries are added on every successful run and never replaced, so running
                    ' this twice for the same profile leaves two entries.
                    gListeClsPassword.Add(MyPassword)

                    '2. Contrôle password certificat d'authentification = certificat matériel pour un certif PKCS#12
                    If CLSPAram_Auth.Type_Certificat = "PKCS12" Then
                        Dim PathCertificat_Auth As String = Split(myclsEBICS.Config_Cert_Auth, ";")(1)
                        If System.IO.File.Exists(PathCertificat_Auth) Then
                            Try
                                ' An existing authentication file must open with the token PIN; a
                                ' False result is reported as an inconsistent password. Exceptions
                                ' from the check are caught and reported the same way, with their
                                ' message appended.
                                If blnCheckPasswordCertificates(myclsEBICS.Config_Cert_Auth, Password_Form) = False Then
                                    ClsZALDALIX.LastError = "Le mot de passe du certificat d'authentification (" & PathCertificat_Auth & ") n'est pas cohérent avec le mot de passe du certificat matériel. Veuillez indiquer un autre certificat d'authentification."
                                    GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                                End If
                            Catch ex As Exception
                                ClsZALDALIX.LastError = "Le mot de passe du certificat d'authentification (" & PathCertificat_Auth & ") n'est pas cohérent avec le mot de passe du certificat matériel. Veuillez indiquer un autre certificat d'authentification." & vbCrLf & ex.Message
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                            End Try
                        Else
                            'le certificat n'existe pas 
                            intret = ClsZALDALIX.ZaldaLix_Generate_Certificate(myclsEBICS.Profil, "", "", PathCertificat_Auth, Password_Form)
                            ' A missing authentication file is generated with the token PIN, its
                            ' path passed as the fourth argument of ZaldaLix_Generate_Certificate.
                            ' Any non-zero return is reported as a failure.
                            If intret <> 0 Then
                                ClsZALDALIX.LastError = "La génération du certificat d'authentification (" & PathCertificat_Auth & ") a échoué."
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                            End If
                        End If
                    End If


                    '3. Contrôle mot de passe certificat de chiffrement = certificat matériel pour un certif PKCS#12
                    If CLSPAram_encr.Type_Certificat = "PKCS12" Then
                        Dim PathCertificat_Encr As String = Split(myclsEBICS.Config_Cert_encr, ";")(1)
                        If System.IO.File.Exists(PathCertificat_Encr) Then
                            Try
                                ' Same rule for the encryption file: it must open with the token
                                ' PIN.
                                If blnCheckPasswordCertificates(myclsEBICS.Config_Cert_encr, Password_Form) = False Then
                                    ClsZALDALIX.LastError = "Le mot de passe du certificat de chiffrement (" & PathCertificat_Encr & ") n'est pas cohérent avec le mot de passe du certificat matériel. Veuillez indiquer un autre certificat d'authentification."
                                    GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                                End If
                            Catch ex As Exception
                                ClsZALDALIX.LastError = "Le mot de passe du certificat de chiffrement (" & PathCertificat_Encr & ") n'est pas cohérent avec le mot de passe du certificat matériel. Veuillez sélectionner un autre certificat de chiffrement." & vbCrLf & ex.Message
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                            End Try
                        Else
                            'le certificat n'existe pas 

                            'Génération du certificat de chiffrement EBICS
                            intret = ClsZALDALIX.ZaldaLix_Generate_Certificate(myclsEBICS.Profil, "", PathCertificat_Encr, "", Password_Form)
                            ' A missing encryption file is generated with its path as the third
                            ' argument and the token PIN as password; a non-zero return is
                            ' reported.
                            If intret <> 0 Then
                                ClsZALDALIX.LastError = "La génération du certificat de chiffrement (" & PathCertificat_Encr & ") a échoué."
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                            End If
                        End If
                    End If


                ' Under CAPI no PIN is asked. PKCS12 authentication and encryption files must open
                ' with an empty password, and are generated with an empty password when missing.
                Case "CAPI"

                    '2. Contrôle mot de passe certificat d'authentification = certificat matériel pour un certif PKCS#12
                    If CLSPAram_Auth.Type_Certificat = "PKCS12" Then
                        Dim PathCertificat_Auth As String = Split(myclsEBICS.Config_Cert_Auth, ";")(1)
                        If System.IO.File.Exists(PathCertificat_Auth) Then
                            Try
                                ' An empty password is passed here, so a file protected by any
                                ' password fails the check and must be regenerated.
                                If blnCheckPasswordCertificates(myclsEBICS.Config_Cert_Auth, "") = False Then
                                    ClsZALDALIX.LastError = "Le mot de passe du certificat d'authentification (" & PathCertificat_Auth & ") doit être à blanc. Merci de régénérer un nouveau certificat d'authentification."
                                    GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                                End If
                            Catch ex As Exception
                                ClsZALDALIX.LastError = "Le mot de passe du certificat d'authentification (" & PathCertificat_Auth & ") doit être à blanc. Merci de régénérer un nouveau certificat d'authentification." & vbCrLf & ex.Message
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                            End Try
                        Else
                            'le certificat n'existe pas 
                            intret = ClsZALDALIX.ZaldaLix_Generate_Certificate(myclsEBICS.Profil, "", "", PathCertificat_Auth, "") 'ne pas mettre les mot de passe car ecriture 
                            ' Non-zero from generation means failure, as in the PKCS11 branch.
                            If intret <> 0 Then
                                ClsZALDALIX.LastError = "La génération du certificat d'authentification (" & PathCertificat_Auth & ") a échoué."
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                            End If
                        End If
                    End If


                    '3. Contrôle mot de passe certificat de chiffrement = certificat matériel pour un certif PKCS#12
                    If CLSPAram_encr.Type_Certificat = "PKCS12" Then
                        Dim PathCertificat_Encr As String = Split(myclsEBICS.Config_Cert_encr, ";")(1)
                        If System.IO.File.Exists(PathCertificat_Encr) Then
                            Try
                                ' The encryption file must also open with an empty password.
                                If blnCheckPasswordCertificates(myclsEBICS.Config_Cert_encr, "") = False Then
                                    ClsZALDALIX.LastError = "Le mot de passe du certificat de chiffrement (" & PathCertificat_Encr & ") doit être à blanc. Merci de régénérer un nouveau certificat de chiffrement."
                                    GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                                End If
                            Catch ex As Exception
                                ClsZALDALIX.LastError = "Le mot de passe du certificat de chiffrement (" & PathCertificat_Encr & ") doit être à blanc. Merci de régénérer un nouveau certificat de chiffrement." & vbCrLf & ex.Message
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                            End Try
                        Else
                            'le certificat n'existe pas 
                            intret = ClsZALDALIX.ZaldaLix_Generate_Certificate(myclsEBICS.Profil, "", PathCertificat_Encr, "", "") 'ne pas mettre les mot de passe car ecriture 
                            If intret <> 0 Then
                                ClsZALDALIX.LastError = "La génération du certificat de chiffrement (" & PathCertificat_Encr & ") a échoué."
                                GestionExceptionEBICS(10000, ClsZALDALIX.LastError)
                            End If
                        End If
                    End If

            End Select

        Finally
            ' Closing happens whichever branch ran and whether or not an exception escaped.
            If ClsZALDALIX IsNot Nothing Then
                ClsZALDALIX.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns True unless the certificate configured for the given usage is a PKCS12 file that
    ''' opens neither with the supplied password nor with an empty one, and whose second failure
    ''' message contains "wrong password". A usage other than SIG, ENC or AUTH leaves the
    ''' configuration empty.
    ''' </summary>
    Public Function IsPasswordOK(ByVal Usage As String, ByRef ClsEBICS As CLSEBICS, ByRef Password As String) As Boolean
        Try
            ' True is set first, so every path that does not explicitly return False ends as True,
            ' including non-PKCS12 types and missing files.
            IsPasswordOK = True
            Dim ConfigCert As String = "" 'Config_Cert_Sign
            '1. Verification des paramètres
            Select Case Usage
                Case "SIG"
                    ConfigCert = ClsEBICS.Config_Cert_Sign
                Case "ENC"
                    ConfigCert = ClsEBICS.Config_Cert_encr
                Case "AUTH"
                    ConfigCert = ClsEBICS.Config_Cert_Auth
            End Select
            ' Whether the check runs depends only on the Type_Certificat and Path_Certificat
            ' parsed from this configuration string.
            Dim YOParamCert As New CLSParamCertificat(ConfigCert)

            '7. controle de la cohérence du mdp des certificats 
            'uniquement si Type PK12 
            If YOParamCert.Type_Certificat = "PKCS12" AndAlso System.IO.File.Exists(YOParamCert.Path_Certificat) Then
                Dim fs As FileStream = Nothing
                Dim key As Pkcs12Store = Nothing
                Try
                    ' The first attempt loads the store with the supplied password. Any exception,
                    ' not only a bad password, falls through to the empty-password attempt.
                    fs = New FileStream(YOParamCert.Path_Certificat, FileMode.Open, FileAccess.Read)
                    key = New Pkcs12Store
                    'essai avec mot de passe saisi
                    key.Load(fs, Password)
                Catch ex As Exception
                    'test à blanc 
                    Try
                        ' The first stream is closed before reopening, because after a failed Load
                        ' its position can no longer be trusted. The Finally block then closes
                        ' only the second stream.
                        If fs IsNot Nothing Then
                            fs.Close()
                        End If
                        fs = New FileStream(YOParamCert.Path_Certificat, FileMode.Open, FileAccess.Read)
                        key = New Pkcs12Store
                        key.Load(fs, "")
                    Catch exarret As Exception
                        'Si ancien mot de passe certificat différent de certif materiel 
                        If InStr(exarret.Message.ToLower, "wrong password", CompareMethod.Binary) > 0 Then
                            ' Only a second failure whose lowercased message contains "wrong
                            ' password" gives False. Any other failure is logged, and the function
                            ' still returns True.
                            Return False
                        Else
                            Dim LogException As String = "controle IsPasswordOK des certificats  : " & exarret.Message
                            Ecrit_Log_Exception(LogException)
                        End If
                    End Try


                Finally
                    If fs IsNot Nothing Then
                        fs.Close()
                    End If
                End Try

            End If


        Catch ex As Exception
            Dim LogException As String = "controle de la cohérence du mdp des certificats  : " & ex.Message
            Ecrit_Log_Exception(LogException)
            ' Errors outside the store checks, for instance from parsing the configuration, are
            ' logged and counted as a valid password.
            IsPasswordOK = True
        End Try
    End Function
    ''' <summary>
    ''' Same password test as IsPasswordOK but with no outer handler. An exception thrown while
    ''' parsing the configuration or reading the file reaches the caller, which is why the callers
    ''' in Initialisation_Certificat wrap it in Try.
    ''' </summary>
    Public Function blnCheckPasswordCertificates(ByRef ConfigCert As String, ByRef Password_Signature As String) As Boolean
        Dim YOParamCert As New CLSParamCertificat(ConfigCert)

        '2. Contrôle paramètres certificat d'authentification 
        'uniquement si Type PK12 
        If YOParamCert.Type_Certificat = "PKCS12" AndAlso System.IO.File.Exists(YOParamCert.Path_Certificat) Then
            ' The store is tried with the given password, then with an empty one. For example, a
            ' file protected by an empty password passes even when a PIN was supplied, because the
            ' second load succeeds.
            Dim fs As FileStream = Nothing
            Dim key As Pkcs12Store = Nothing
            Try
                fs = New FileStream(YOParamCert.Path_Certificat, FileMode.Open, FileAccess.Read)
                key = New Pkcs12Store
                'essai avec mot de passe saisi
                key.Load(fs, Password_Signature)
            Catch ex As Exception
                'test à blanc 
                Try
                    If fs IsNot Nothing Then
                        fs.Close()
                    End If
                    fs = New FileStream(YOParamCert.Path_Certificat, FileMode.Open, FileAccess.Read)
                    key = New Pkcs12Store
                    key.Load(fs, "")
                Catch exarret As Exception
                    'Si ancien mot de passe certificat différent de certif materiel 
                    If InStr(exarret.Message.ToLower, "wrong password", CompareMethod.Binary) > 0 Then
                        ' False only when the empty-password load fails with a "wrong password"
                        ' message. Other load errors are logged and the function falls through to
                        ' True.
                        Return False
                    Else
                        Dim LogException As String = "controle de la cohérence du mdp des certificats  : " & exarret.Message
                        Ecrit_Log_Exception(LogException)
                    End If
                End Try


            Finally
                If fs IsNot Nothing Then
                    fs.Close()
                End If
            End Try

        End If

        ' Non-PKCS12 types and missing files also return True.
        Return True
    End Function

    ''' <summary>
    ''' Returns the common name from a comma-separated distinguished name, or the organisation when
    ''' there is no CN, or the input unchanged. For "OU=Sales, CN=host1, O=Org" the second field is
    ''' trimmed and its first three characters dropped, giving "host1".
    ''' </summary>
    Public Function ExtractCN(ByVal strDN As String) As String
        ' This test is case-sensitive, but the per-field test below lowercases, so the first field
        ' containing "cn=" in any case is taken once an uppercase "CN=" appears anywhere.
        If InStr(strDN, "CN=", CompareMethod.Binary) > 0 Then
            Dim arrDN As String() = Split(strDN, ",")
            For Each el As String In arrDN
                If InStr(el.ToLower, "cn=", CompareMethod.Binary) > 0 Then
                    Dim strret As String = Microsoft.VisualBasic.Right(Trim(el), Trim(el).Length - "CN=".Length)
                    Return strret
                End If
            Next

        ElseIf InStr(strDN.ToLower, "o=", CompareMethod.Binary) > 0 Then
            ' Without a CN, the first field containing "o=" is taken and its first two characters
            ' dropped. "O=Org,C=FR" gives "Org".
            Dim arrDN As String() = Split(strDN, ",")
            For Each el As String In arrDN
                If InStr(el.ToLower, "o=", CompareMethod.Binary) > 0 Then
                    Return Microsoft.VisualBasic.Right(Trim(el), Trim(el).Length - "o=".Length)
                End If
            Next

        Else
            ' A name containing neither marker is returned as given. The same happens when no
            ' field matches after splitting.
            Return strDN
        End If

        Return strDN
    End Function

    ''' <summary>
    ''' Returns the 32-byte SHA-256 digest of the whole array in one pass.
    ''' </summary>
    Public Function CalculHashSHA256(ByVal ByteToHash() As Byte) As Byte()
        Dim mySHA256 As SHA256 = SHA256.Create()
        Dim HashCertificat As Byte() = mySHA256.ComputeHash(ByteToHash)
        ' Clear releases the hash object's resources once the digest has been copied out.
        mySHA256.Clear()
        Return HashCertificat

    End Function


    ' Calcul du Hash du fichier EBICS

    Public Function CalculHashEBICS(strCheminFichier As String) As String

        ' Hashes the file in chunks: each chunk is passed through ClsZALDALIX.Filtrage_char_EBICS
        ' and fed into one running SHA-256. The result is the Base64 text of the digest.
        Dim fileStream As FileStream = Nothing
        Dim digestHix As SHA256Managed = New SHA256Managed()

        Try

            fileStream = New FileStream(strCheminFichier, FileMode.Open, FileAccess.Read)

            ' The buffer is declared with upper bound oneMB, so it holds 1,000,001 bytes per read.
            Dim oneMB As Integer = 1000000
            Dim temporaryStream As MemoryStream = New MemoryStream()
            ' Changement de byte array pour obtenir +/- le même résultat que Qlinea (diff avec CRLF de fin de fichier)
            Dim bytes(oneMB) As Byte

            ' Transformation du fichier en Byte functin: Filtrage des caractères

            Dim bytesRead As Integer = 0
            Do
                ' 1 million de caractères maximum
                bytesRead = fileStream.Read(bytes, 0, bytes.Length)

                If bytesRead > 0 Then

                    ' When a read returns fewer bytes than the buffer holds, the buffer is trimmed
                    ' so the filter sees only real data. For a 2,500-byte file, the first read
                    ' returns 2,500, the buffer shrinks to 2,500 bytes, and the next read returns
                    ' 0 and ends the loop.
                    If bytesRead < bytes.Length Then ReDim Preserve bytes(bytesRead - 1)
                    ' Filtering happens per chunk, and the hash covers the filtered bytes, not the
                    ' raw file.
                    Dim result = ClsZALDALIX.Filtrage_char_EBICS(bytes)

                    Dim outputBuffer As Byte() = Nothing

                    ' Array goes in as our data to hash
                    ' and gets returned as it is

                    outputBuffer = New Byte((result.Length) - 1) {}
                    ' TransformBlock adds the filtered chunk to the running digest. The output
                    ' buffer only receives a copy of the input and is not used afterwards.
                    digestHix.TransformBlock(result, 0, result.Length, outputBuffer, 0)

                    result = Nothing
                    ' The filtered chunk is dropped and a collection forced after each chunk, to
                    ' keep memory low on large files.
                    GC.Collect()

                End If

            Loop While bytesRead <> 0

            ' A zero-length final block closes the digest. The bytes array is passed only because
            ' the call needs an array; none of its contents are used.
            digestHix.TransformFinalBlock(bytes, 0, 0)

        Catch ex As Exception
            Throw
        Finally
            If fileStream IsNot Nothing Then fileStream.Close()
        End Try

        ' A SHA-256 digest is 32 bytes, so the Base64 text is always 44 characters long.
        Dim hexhash As String = Convert.ToBase64String(digestHix.Hash)
        Return hexhash

    End Function


#Region "Lecture certificat"

    ''' <summary>
    ''' Méthode de lecture du certificat en VB.Net
    ''' </summary>
    ''' <remarks></remarks>

    ' Verifie que le certificat configuré est encore disponible dans HSM
    Public Function IsPKCS11CertificatePresent(ByVal ParamCertificat As CLSParamCertificat, ByRef SlotFound As String) As Boolean
        ' Liste des certificats détectés dans HSM
        Dim messageListCertsPKCS11 As String = String.Empty
        ' Les certificats sont sérialisés sous forme de base64 
        Dim ListeCertificats As List(Of CertPKCS11) = PKCS11Helper.GetListeAllCertificats(messageListCertsPKCS11)

        ' Erreur remontée si message d'erreur informatif ...
        If Not String.IsNullOrEmpty(messageListCertsPKCS11) Then
            Dim message As String = String.Format("Erreur lors du listage des certificats PKCS11 : {0}", messageListCertsPKCS11)
            Ecrit_Log_Exception(message)
            Return False

        End If

        ' The certificate is present only when a token certificate's RawData equals the configured
        ' text exactly. The first match ends the search.
        Dim found As Boolean = False
        For Each CertHSM As CertPKCS11 In ListeCertificats

            ' Match : on retrouve le certificat
            If CertHSM.RawData.Equals(ParamCertificat.Certificate) Then
                found = True
                Exit For
            End If
        Next

        ' SlotFound is passed through untouched.
        Return found

    End Function

    ''' <summary>
    ''' Verifies a SHA-256 RSA signature over DataToVerify with the certificate's public key.
    ''' Returns False when the signature verifies, and True when it does not or when verification
    ''' throws.
    ''' </summary>
    Function BouncyCheckAuthenticationByCert(ByRef Certificate() As Byte, ByRef DataToVerify As Byte(), ByRef AuthSignature As Byte()) As Boolean
        Dim parser As New X509CertificateParser
        ' Parsing happens before the Try, so certificate bytes that cannot be parsed raise an
        ' exception to the caller instead of returning True.
        Dim cert As Org.BouncyCastle.X509.X509Certificate = parser.ReadCertificate(Certificate)
        Try

            ' A certificate whose key is not RSA fails this cast inside the Try, is logged, and
            ' yields True.
            Dim rsa As Org.BouncyCastle.Crypto.Parameters.RsaKeyParameters = cert.GetPublicKey()
            ' "SHA-256withRSA" selects BouncyCastle's SHA-256 hash with RSA PKCS#1 v1.5
            ' verification.
            Dim verifier As ISigner = Org.BouncyCastle.Security.SignerUtilities.GetSigner("SHA-256withRSA")
            verifier.Init(False, rsa)
            verifier.BlockUpdate(DataToVerify, 0, DataToVerify.Length)
            Dim isValid As Boolean = verifier.VerifySignature(AuthSignature)

            ' The result is inverted: a valid signature gives False, an invalid one gives True.
            If isValid = True Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            Dim LogException As String = ex.Message
            Ecrit_Log_Exception(LogException)
            ' Exceptions are logged and give True, the same result as a signature that does not
            ' verify.
            Return True

        End Try
    End Function

    ''' <summary>
    ''' Looks the certificate's hash up in the EBICSWHITELISTE table of the BPEURO database. Returns
    ''' True and logs the hash when at least one row matches.
    ''' </summary>
    Public Function isPresentDansWhiteListe(ByRef Certificat() As Byte) As Boolean
        Try
            ' The hash is compared with its spaces removed and single quotes doubled, so the
            ' stored HASHCERTIFICATPEM values must also be free of spaces.
            Dim dt As DataTable = RecupererDonneesBase("SELECT * FROM EBICSWHITELISTE WHERE HASHCERTIFICATPEM = '" & Generate_Hash_For_X509_Certificate(Certificat).Replace(" ", "").Replace("'", "''") & "'", ListeBDD.BPEURO, False, Nothing, -1, Nothing, Nothing)

            ' An empty result means the certificate is not whitelisted. Any number of matching
            ' rows counts as present.
            If dt.Rows.Count = 0 Then
                Return False
            Else
                Dim LogException As String = "Certificat dont le hash est : " & Generate_Hash_For_X509_Certificate(Certificat) & " automatiquement validé"
                Ecrit_Log_Exception(LogException)
                Return True
            End If
        Catch ex As Exception
            ' A failed query or hash computation counts as not whitelisted, and nothing is logged.
            Return False
        End Try
    End Function

#End Region


End Module
