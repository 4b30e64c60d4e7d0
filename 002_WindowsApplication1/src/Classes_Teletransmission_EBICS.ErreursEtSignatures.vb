' Maps EBICS and ZaldaLix return codes to messages, writes a daily debug log, and builds the
' cryptographic parts of EBICS requests: authentication signatures, order signatures, bank key
' digests and the encrypted, segmented order data. All crypto work goes through the shared
' GblClsZALDALIX object, whose Hash, Signature, EncryptedKey, EncryptedData and ClearData buffers
' and lengths are read right after each call, so each call must be followed at once by its read.
' Failures go through GestionExceptionEBICS, which records the code and message on the global
' CLSTeletransmissionEBICS and throws. On download, segments are joined, decoded, decrypted and
' decompressed, the reverse of upload.
Imports WindowsApplication1.FTPS
Imports WindowsApplication1.LettresObjet
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.IO
Imports System.Net.WebRequestMethods
Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates
Imports WindowsApplication1.Classes_Teletransmission
Imports System.Text
Imports Org.BouncyCastle.Asn1.Esf
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Data.Common
Imports WindowsApplication1.EBICS_H005_ebicsRequest
Imports WindowsApplication1.EBICS_H005_ebicsRequest_RecupAcquit
Imports WindowsApplication1.EBICS_H005_ebicsRequest_upload
Imports WindowsApplication1.EBICS_DownloadReceiptOrderData_H005
Imports WindowsApplication1.EBICS_H005_keymgmt_request
Imports TurboDLL


Partial Module Classes_Teletransmission_EBICS

    ''' <summary>
    ''' Appends one line per call to a file in GDirectoryLogTechnique and creates the folder first
    ''' if it is missing. Msg is passed ByRef but is only read.
    ''' </summary>
    Public Sub Ecrit_Log_DEBUG(ByRef Msg As String)

        ' Every exception, such as a locked file or a folder that cannot be created, is swallowed,
        ' so logging can never interrupt a transfer and failures leave no trace.
        Try
            If IO.Directory.Exists(GDirectoryLogTechnique) = False Then
                IO.Directory.CreateDirectory(GDirectoryLogTechnique)
            End If

            ' One file per day, because the name is built from the current date in yyyyMMdd form.
            ' All calls on the same day append to the same file.
            Dim path = IO.Path.Combine(GDirectoryLogTechnique, "log_ebics_" & Format(Now, "yyyyMMdd") & ".txt")

            ' Each line starts with the current date and time in the machine's default format,
            ' then a dashed separator, then the message. vbCrLf ends the line.
            IO.File.AppendAllText(path, System.DateTime.Now & "---------" & Msg & vbCrLf)

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Never returns normally. It records the code and text on the global CLSTeletransmissionEBICS
    ''' and then throws, so any code after a call to it in the callers below is not reached.
    ''' </summary>
    Public Sub GestionExceptionEBICS(ByVal cr As Integer, Optional ByVal ListeErreurs As String = "")
        ' The global object is created on demand, so a failure can be recorded even before any
        ' transfer object exists.
        If Global_CLSTeletransmissionEBICS Is Nothing Then
            Global_CLSTeletransmissionEBICS = New CLSTeletransmissionEBICS
        End If

        Global_CLSTeletransmissionEBICS.cr = cr
        ' An empty ListeErreurs means "use the standard text". For example, cr = 91208 with no
        ' list stores and throws "Certificat expiré (EBICS_X509_CERTIFICATE_EXPIRED)". A non-empty
        ' list replaces the mapped text completely.
        If ListeErreurs = "" Then
            Global_CLSTeletransmissionEBICS.Liste_Erreurs = crToString(cr)
        Else
            Global_CLSTeletransmissionEBICS.Liste_Erreurs = ListeErreurs
        End If
        ' The exception message is the same string stored in Liste_Erreurs, so callers catching it
        ' and callers reading the global see the same text.
        Throw New Exception(Global_CLSTeletransmissionEBICS.Liste_Erreurs)
    End Sub

    ''' <summary>
    ''' Pure lookup from a numeric return code to a display string. Some entries are French
    ''' sentences with the EBICS name in brackets, others are the bare EBICS name. Unknown codes
    ''' still produce text.
    ''' </summary>
    Public Function crToString(ByVal cr As Integer) As String
        Select Case cr
            Case 0
                crToString = "OK"

            Case 70
                crToString = "Dll Problem"

            Case 1000
                crToString = "Aucun certificat trouvé dans le magasin"
            Case 1001
                crToString = "Le certificat n'a pas été trouvé dans le magasin"

            ' Both 991113 and 991010 map to the same message, so the text alone cannot tell them
            ' apart. Only cr keeps the difference.
            Case 991113
                crToString = "Reponse du serveur EBICS invalide"

            Case 991010
                crToString = "Reponse du serveur EBICS invalide"

            Case 961001
                crToString = "Impossible d authentifier la réponse du serveur"


            Case 90000
                crToString = "INTERNET_ERROR"

            Case 11000
                crToString = "EBICS_DOWNLOAD_POSTPROCESS_DONE"

            Case 11001
                crToString = "EBICS_DOWNLOAD_POSTPROCESS_SKIPPED"

            Case 11101
                crToString = "EBICS_TX_SEGMENT_NUMBER_UNDERRUN"

            Case 31001
                crToString = "EBICS_ORDER_PARAMS_IGNORED"

            Case 61001
                crToString = "EBICS_AUTHENTICATION_FAILED"

            Case 61002
                crToString = "EBICS_INVALID_REQUEST"

            Case 61099
                crToString = "EBICS_INTERNAL_ERROR"

            Case 61101
                crToString = "EBICS_TX_RECOVERY_SYNC"

            Case 91002
                crToString = "Utilisateur inconnu ou etat de l utilisateur incorrect (EBICS_INVALID_USER_OR_USER_STATE)"

            Case 91003
                crToString = "Utilisateur inconnu (EBICS_USER_UNKNOWN)"

            Case 91004
                crToString = "Etat de l utilisateur incorrect (EBICS_INVALID_USER_STATE)"

            Case 91005
                crToString = "Commande incorrecte (EBICS_INVALID_ORDER_TYPE)"

            Case 91006
                crToString = "EBICS_UNSUPPORTED_ORDER_TYPE"

            Case 91007
                crToString = "EBICS_USER_AUTHENTICATION_REQUIRED"

            Case 91008
                crToString = "EBICS_BANK_PUBKEY_UPDATE_REQUIRED"

            Case 91009
                crToString = "EBICS_SEGMENT_SIZE_EXCEEDED"

            Case 91010
                crToString = "EBICS_INVALID_XML"

            Case 91101
                crToString = "EBICS_TX_UNKNOWN_TXID"

            Case 91102
                crToString = "EBICS_TX_ABORT"

            Case 91103
                crToString = "EBICS_TX_MESSAGE_REPLAY"

            Case 91104
                crToString = "EBICS_TX_SEGMENT_NUMBER_EXCEEDED"

            Case 91112
                crToString = "EBICS_INVALID_ORDER_PARAMS"

            Case 91113
                crToString = "EBICS_INVALID_REQUEST_CONTENT"

            Case 91117
                crToString = "EBICS_MAX_ORDER_DATA_SIZE_EXCEEDED"

            Case 91118
                crToString = "EBICS_MAX_SEGMENTS_EXCEEDED"

            Case 91119
                crToString = "EBICS_MAX_TRANSACTIONS_EXCEEDED"

            Case 91120
                crToString = "EBICS_PARTNER_ID_MISMATCH"

            Case 91121
                crToString = "EBICS_INCOMPATIBLE_ORDER_ATTRIBUTE"

            Case 11301
                crToString = "EBICS_NO_ONLINE_CHECKS"

            Case 91001
                crToString = "EBICS_DOWNLOAD_SIGNED_ONLY"

            Case 90003
                crToString = "EBICS_AUTHORISATION_ORDER_TYPE_FAILED"

            Case 90004
                crToString = "EBICS_INVALID_ORDER_DATA_FORMAT"

            Case 90005
                crToString = "Pas de données disponibles (EBICS_NO_DOWNLOAD_DATA_AVAILABLE)"

            Case 90006
                crToString = "EBICS_UNSUPPORTED_REQUEST_FOR_ORDER_INSTANCE"

            Case 91105
                crToString = "EBICS_RECOVERY_NOT_SUPPORTED"

            Case 91111
                crToString = "EBICS_INVALID_SIGNATURE_FILE_FORMAT"

            Case 91114
                crToString = "EBICS_ORDERID_UNKNOWN"

            Case 91115
                crToString = "EBICS_ORDERID_ALREADY_EXISTS"

            Case 91116
                crToString = "EBICS_PROCESSING_ERROR"

            Case 91201
                crToString = "EBICS_KEYMGMT_UNSUPPORTED_VERSION_SIGNATURE"

            Case 91202
                crToString = "EBICS_KEYMGMT_UNSUPPORTED_VERSION_AUTHENTICATION"

            Case 91203
                crToString = "EBICS_KEYMGMT_UNSUPPORTED_VERSION_ENCRYPTION"

            Case 91204 ' code reponse si client envoi E003 ALORS QU'IL FAUT ENVOYER E002
                crToString = "EBICS_KEYMGMT_KEYLENGTH_ERROR_SIGNATURE"

            Case 91205
                crToString = "EBICS_KEYMGMT_KEYLENGTH_ERROR_AUTHENTICATION"

            Case 91206
                crToString = "EBICS_KEYMGMT_KEYLENGTH_ERROR_ENCRYPTION"

            Case 91207
                crToString = "EBICS_KEYMGMT_NO_X509_SUPPORT"

            Case 91208
                crToString = "Certificat expiré (EBICS_X509_CERTIFICATE_EXPIRED)"


            Case 91209
                crToString = "EBICS_X509_CERTIFICATE_NOT_VALID_YET"

            Case 91210
                crToString = "EBICS_X509_WRONG_KEY_USAGE"

            Case 91211
                crToString = "EBICS_X509_WRONG_ALGORITHM"

            Case 91212
                crToString = "EBICS_X509_INVALID_THUMBPRINT"

            Case 91213
                crToString = "EBICS_X509_CTL_INVALID"

            Case 91214
                crToString = "Autorité de certification inconnue (EBICS_X509_UNKNOWN_CERTIFICATE_AUTHORITY)"

            Case 91215
                crToString = "EBICS_X509_INVALID_POLICY"

            Case 91216
                crToString = "EBICS_X509_INVALID_BASIC_CONSTRAINTS"


            Case 91217
                crToString = "EBICS_ONLY_X509_SUPPORT"

            Case 91301
                crToString = "EBICS_SIGNATURE_VERIFICATION_FAILED"

            Case 91302
                crToString = "EBICS_ACCOUNT_AUTHORISATION_FAILED"

            Case 91303
                crToString = "EBICS_AMOUNT_CHECK_FAILED"

            Case 91304
                crToString = "EBICS_SIGNER_UNKNOWN"

            Case 91305
                crToString = "EBICS_INVALID_SIGNER_STATE"

            Case 91306
                crToString = "EBICS_DUPLICATE_SIGNATURE"

            Case 99999
                crToString = "OPERATION_CANCELLED"

            Case 91218
                crToString = "EBICS_KEYMGMT_DUPLICATE_KEY"

            Case 100002
                crToString = "Erreur PKCS#11"

            ' Unlisted codes are reported with their number. For example, cr = 12345 gives "EBICS
            ' ERROR : 12345".
            Case Else
                crToString = "EBICS ERROR : " & cr

        End Select
    End Function

    ''' <summary>
    ''' Lookup for the hardware-token return codes held in Error_ZaldaLix. Codes 1000 and 1001 give
    ''' the same texts as in crToString, so these two messages read the same through either
    ''' function.
    ''' </summary>
    Public Function crEaseIttoString(ByVal Error_ZaldaLix As Integer) As String
        Select Case Error_ZaldaLix
            Case 0
                crEaseIttoString = "OK"
            Case 1
                crEaseIttoString = "Le certificat matériel n est pas inséré"
            Case 2
                crEaseIttoString = "Le lecteur n est pas prêt"
            Case 3
                crEaseIttoString = "Device still in reader"
            Case 4
                crEaseIttoString = "Code PIN incorrect"

            Case 5
                crEaseIttoString = "Le certificat matériel n est pas connecté"
            Case 6
                crEaseIttoString = "Blocked device"

            Case 7
                crEaseIttoString = "Bad device"

            Case 8
                crEaseIttoString = "Reader error"

            Case 9
                crEaseIttoString = "Mute device"

            Case 10
                crEaseIttoString = "Device not powered on"

            Case 11
                crEaseIttoString = "Memory problem allocation"

            Case 12
                crEaseIttoString = "Reader connection error"

            Case 13
                crEaseIttoString = "Bad execution"

            Case 14
                crEaseIttoString = "Bad length"

            Case 15
                crEaseIttoString = "Bad rank"

            Case 16
                crEaseIttoString = "Incorrect key length"

            Case 17
                crEaseIttoString = "PIN should not be presented"

            Case 18
                crEaseIttoString = "PIN should be presented"

            Case 19
                crEaseIttoString = "Bad data length"

            Case 20
                crEaseIttoString = "Bad certificate"

            Case 21
                crEaseIttoString = "Bad algorithm mode"

            Case 22
                crEaseIttoString = "Bad algorithm"

            Case 23
                crEaseIttoString = "Bad address type"

            Case 24
                crEaseIttoString = "Bad file"

            Case 25
                crEaseIttoString = "Le certificat est introuvable"

            Case 26
                crEaseIttoString = "Private key is missing"

            Case 27
                crEaseIttoString = "Authority key is missing"

            Case 28
                crEaseIttoString = "Free area error"

            Case 29
                crEaseIttoString = "Bad key format"

            Case 30
                crEaseIttoString = "Bad padding"

            Case 40
                crEaseIttoString = "Bad authentication"

            Case 41
                crEaseIttoString = "Cancelled operation"

            Case 50
                crEaseIttoString = "Signature incorrecte"

            Case 70
                crEaseIttoString = "Problème de Dll"

            Case 91
                crEaseIttoString = "Bad parameter"

            Case 101
                crEaseIttoString = "Bad registry or certificate store access"

            Case 102
                crEaseIttoString = "Bad registry or certificate store(open)"

            Case 103
                crEaseIttoString = "Bad registry or certificate store(create)"

            Case 104
                crEaseIttoString = "Bad registry or certificate store(save)"

            Case 105
                crEaseIttoString = "Bad registry or certificate store(read)"

            Case 1000
                crEaseIttoString = "Aucun certificat trouvé dans le magasin"
            Case 1001
                crEaseIttoString = "Le certificat n'a pas été trouvé dans le magasin"

            ' The integer is converted implicitly to its decimal text. For example, 42 returns
            ' "42", with no prefix, unlike crToString.
            Case Else
                crEaseIttoString = Error_ZaldaLix
        End Select
    End Function

    ''' <summary>
    ''' Builds the request authentication signature. First the elements marked authenticate='true'
    ''' are canonicalized and hashed. That digest goes into a Reference under SignedInfo. The
    ''' SignedInfo is then serialized inside an otherwise empty request and signed by ZaldaLix. The
    ''' three Generate_AuthSignature variants differ only in the generated type set they fill.
    ''' </summary>
    Public Function H005_Generate_AuthSignature_ebicsRequest(ByRef Myrequest As Object, TypeRequest As System.Type, ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As EBICS_H005_ebicsRequest.SignatureType

        Dim requestAuth As New EBICS_H005_ebicsRequest.ebicsRequest
        Dim ReturnValue As New EBICS_H005_ebicsRequest.SignatureType
        Dim cr As Integer = 0
        Dim Strrequest As String
        'On commence par hacher la requete
        Strrequest = SerializeObjectToXML(Myrequest, TypeRequest)

        ' The digest is read from GblClsZALDALIX.Hash, so this call must come before SignedInfo is
        ' built. No other ZaldaLix call may run in between.
        cr = GblClsZALDALIX.Canonize_Then_Hash(Strrequest, "//*[@authenticate='true']")
        ' GestionExceptionEBICS throws, so the shared Hash buffer is only read below after a
        ' successful hash.
        If cr <> 0 Then
            GestionExceptionEBICS(cr, GblClsZALDALIX.LastError)
        End If

        'Les éléments à signer sont tout ce qui est marqué Authenticate='true'

        'on construit la signature d'auth
        With ReturnValue.SignedInfo
            ' These URIs must name the same canonicalization and digest that Canonize_Then_Hash
            ' applied above. The server recomputes the digest with them, so changing one without
            ' the other makes authentication fail.
            .CanonicalizationMethod.Algorithm = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"
            .SignatureMethod.Algorithm = "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256"
            Dim Ref As New EBICS_H005_ebicsRequest.ReferenceType
            Ref.DigestMethod.Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
            ' This XPointer selects the same nodes as the XPath given to Canonize_Then_Hash. The
            ' two strings must stay in step.
            Ref.URI = "#xpointer(//*[@authenticate='true'])"
            ' The upper bound is lgHash - 1, so the array holds exactly lgHash bytes.
            Dim HashValue(GblClsZALDALIX.lgHash - 1) As Byte
            ' Only the first lgHash bytes of the shared buffer are the digest. Copying them also
            ' keeps the value intact when ZaldaLix reuses its buffer.
            Array.Copy(GblClsZALDALIX.Hash, HashValue, GblClsZALDALIX.lgHash)
            Ref.DigestValue = HashValue
            Dim tf As New EBICS_H005_ebicsRequest.TransformType
            tf.Algorithm = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"
            Dim listetf As New List(Of EBICS_H005_ebicsRequest.TransformType)
            listetf.Add(tf)
            Ref.Transforms = listetf.ToArray
            Dim listeRef As New List(Of EBICS_H005_ebicsRequest.ReferenceType)
            listeRef.Add(Ref)
            .Reference = listeRef.ToArray
        End With

        'on effectue la signature
        Dim Strrequest_auth As String
        ' The SignedInfo is wrapped in an otherwise empty request and serialized. This gives
        ' ZaldaLix XML in which it can locate the SignedInfo element to sign.
        requestAuth.AuthSignature = ReturnValue
        Strrequest_auth = SerializeObjectToXML(requestAuth, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
        'Il faut passer la signature à ZaldaLix
        GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "AUTH")
        ' Reinit in "AUTH" mode must come right before this call so that the authentication key is
        ' used rather than the signature or encryption key.
        cr = GblClsZALDALIX.Authenticate_DS_SignedInfo(Strrequest_auth)
        If cr <> 0 Then
            GestionExceptionEBICS(cr, GblClsZALDALIX.LastError)
        End If
        ' Only the first lgSignature bytes of the shared Signature buffer are the result, so
        ' exactly that many are copied.
        Dim SignatureValue(GblClsZALDALIX.lgSignature - 1) As Byte
        Array.Copy(GblClsZALDALIX.Signature, SignatureValue, GblClsZALDALIX.lgSignature)
        ' The value is set only after signing, so the XML handed to Authenticate_DS_SignedInfo did
        ' not yet hold this signature.
        ReturnValue.SignatureValue.Value = SignatureValue
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Same steps for the key-management type set. The SignedInfo is wrapped in an
    ''' ebicsNoPubKeyDigestsRequest before signing, and arrays of ReferenceType and TransformType
    ''' are filled.
    ''' </summary>
    Public Function H005_Generate_AuthSignature(ByRef Myrequest As Object, TypeRequest As System.Type, ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As EBICS_H005_keymgmt_request.SignatureType

        Dim requestAuth As New EBICS_H005_keymgmt_request.ebicsNoPubKeyDigestsRequest
        Dim ReturnValue As New EBICS_H005_keymgmt_request.SignatureType
        Dim cr As Integer = 0
        Dim Strrequest As String
        'On commence par hacher la requete
        Strrequest = SerializeObjectToXML(Myrequest, TypeRequest)

        cr = GblClsZALDALIX.Canonize_Then_Hash(Strrequest, "//*[@authenticate='true']")
        If cr <> 0 Then
            GestionExceptionEBICS(cr, GblClsZALDALIX.LastError)
        End If

        'Les éléments à signer sont tout ce qui est marqué Authenticate='true'

        'on construit la signature d'auth
        With ReturnValue.SignedInfo
            .CanonicalizationMethod.Algorithm = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"
            .SignatureMethod.Algorithm = "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256"
            Dim Ref As New EBICS_H005_keymgmt_request.ReferenceType
            Ref.DigestMethod.Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
            Ref.URI = "#xpointer(//*[@authenticate='true'])"
            Dim HashValue(GblClsZALDALIX.lgHash - 1) As Byte
            Array.Copy(GblClsZALDALIX.Hash, HashValue, GblClsZALDALIX.lgHash)
            Ref.DigestValue = HashValue
            Dim tf As New EBICS_H005_keymgmt_request.TransformType
            tf.Algorithm = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"
            Dim listetf As New List(Of EBICS_H005_keymgmt_request.TransformType)
            listetf.Add(tf)
            Ref.Transforms = listetf.ToArray
            Dim listeRef As New List(Of EBICS_H005_keymgmt_request.ReferenceType)
            listeRef.Add(Ref)
            .Reference = listeRef.ToArray
        End With

        'on effectue la signature
        Dim Strrequest_auth As String
        ' The wrapper type given to SerializeObjectToXML must match requestAuth, or serialization
        ' of the SignedInfo fails.
        requestAuth.AuthSignature = ReturnValue
        Strrequest_auth = SerializeObjectToXML(requestAuth, GetType(EBICS_H005_keymgmt_request.ebicsNoPubKeyDigestsRequest))
        'Il faut passer la signature à ZaldaLix
        GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "AUTH")
        cr = GblClsZALDALIX.Authenticate_DS_SignedInfo(Strrequest_auth)
        If cr <> 0 Then
            GestionExceptionEBICS(cr, GblClsZALDALIX.LastError)
        End If
        Dim SignatureValue(GblClsZALDALIX.lgSignature - 1) As Byte
        Array.Copy(GblClsZALDALIX.Signature, SignatureValue, GblClsZALDALIX.lgSignature)
        ReturnValue.SignatureValue.Value = SignatureValue
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Variant for the unqualified ebicsRequest and AuthSignature types from the imported
    ''' namespaces. Transforms and references are added to collections instead of being built as
    ''' arrays.
    ''' </summary>
    Public Function Generate_AuthSignature(ByRef Myrequest As Object, TypeRequest As System.Type, ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As AuthSignature

        Dim requestAuth As New ebicsRequest
        Dim ReturnValue As New AuthSignature
        Dim cr As Integer = 0
        Dim Strrequest As String
        'On commence par hacher la requete
        Strrequest = SerializeObjectToXML(Myrequest, TypeRequest)

        cr = GblClsZALDALIX.Canonize_Then_Hash(Strrequest, "//*[@authenticate='true']")
        If cr <> 0 Then
            GestionExceptionEBICS(cr, GblClsZALDALIX.LastError)
        End If

        'Les éléments à signer sont tout ce qui est marqué Authenticate='true'

        'on construit la signature d'auth
        With ReturnValue.SignedInfo
            .CanonicalizationMethod.Algorithm = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"
            .SignatureMethod.Algorithm = "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256"
            Dim Ref As New Reference
            Ref.DigestMethod.Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
            Ref.URI = "#xpointer(//*[@authenticate='true'])"
            Dim HashValue(GblClsZALDALIX.lgHash - 1) As Byte
            Array.Copy(GblClsZALDALIX.Hash, HashValue, GblClsZALDALIX.lgHash)
            Ref.DigestValue = HashValue
            Dim tf As New Transform
            tf.Algorithm = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"
            ' Exactly one transform and one reference are added, matching the single digest
            ' computed above.
            Ref.Transforms.TransformCollection.Add(tf)
            .ReferenceCollection.Add(Ref)
        End With

        'on effectue la signature
        Dim Strrequest_auth As String
        requestAuth.AuthSignature = ReturnValue
        Strrequest_auth = SerializeObjectToXML(requestAuth, GetType(ebicsRequest))
        'Il faut passer la signature à ZaldaLix
        GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "AUTH")
        cr = GblClsZALDALIX.Authenticate_DS_SignedInfo(Strrequest_auth)
        If cr <> 0 Then
            GestionExceptionEBICS(cr, GblClsZALDALIX.LastError)
        End If
        Dim SignatureValue(GblClsZALDALIX.lgSignature - 1) As Byte
        Array.Copy(GblClsZALDALIX.Signature, SignatureValue, GblClsZALDALIX.lgSignature)
        ReturnValue.SignatureValue.Value = SignatureValue
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Casting to Object makes overload resolution pick the Object version. Without the cast, this
    ''' overload would call itself with no end. TypeRequest still decides how the request is
    ''' serialized.
    ''' </summary>
    Public Function Generate_AuthSignature(ByRef Myrequest As ebicsRequest, TypeRequest As System.Type, ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As AuthSignature
        Return Generate_AuthSignature(CType(Myrequest, Object), TypeRequest, MyCLSTeletransmissionEBICS)
    End Function
    ''' <summary>
    ''' Same forwarding as above for ebicsNoPubKeyDigestsRequest, and the result is also an
    ''' AuthSignature.
    ''' </summary>
    Public Function Generate_AuthSignature(ByRef Myrequest As ebicsNoPubKeyDigestsRequest, TypeRequest As System.Type, ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As AuthSignature
        Return Generate_AuthSignature(CType(Myrequest, Object), TypeRequest, MyCLSTeletransmissionEBICS)
    End Function

    ''' <summary>
    ''' Signs the file named by NomFichier in "SIG" mode and returns a fresh copy of the signature
    ''' bytes, so the shared buffer can be reused afterwards.
    ''' </summary>
    Public Function Generate_Signature(ByRef MyClsTeletransmissionEBICS As CLSTeletransmissionEBICS) As Byte()
        GblClsZALDALIX.Reinit(MyClsTeletransmissionEBICS, "SIG")
        Dim cr As Integer
        cr = GblClsZALDALIX.ZaldaLix_Generate_Signature(MyClsTeletransmissionEBICS.NomFichier)
        If cr = 0 Then
            Dim SignatureValue(GblClsZALDALIX.lgSignature - 1) As Byte
            Array.Copy(GblClsZALDALIX.Signature, SignatureValue, GblClsZALDALIX.lgSignature)
            Return SignatureValue
        Else
            ' The message includes any errors already stored on the global object.
            ' GestionExceptionEBICS then overwrites Liste_Erreurs with this combined text.
            If Not Global_CLSTeletransmissionEBICS Is Nothing Then
                GestionExceptionEBICS(cr, "Exception 2 lors de la tentative de signature : " & Global_CLSTeletransmissionEBICS.Liste_Erreurs)
            Else
                GestionExceptionEBICS(cr, "Exception 3 lors de la tentative de signature")
            End If
            ' Not reached in practice, because both branches above throw.
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Signs an in-memory byte array. Unlike the file overload, a failure returns Nothing instead
    ''' of throwing, so callers must test the result.
    ''' </summary>
    Public Function Generate_Signature(ByRef bFile As Byte(), ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Byte()
        GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "SIG")
        Dim cr As Integer
        cr = GblClsZALDALIX.ZaldaLix_Generate_Signature(bFile)
        If cr = 0 Then
            Dim SignatureValue(GblClsZALDALIX.lgSignature - 1) As Byte
            Array.Copy(GblClsZALDALIX.Signature, SignatureValue, GblClsZALDALIX.lgSignature)
            Return SignatureValue
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Older format: both digests come from ZaldaLix. The versions come from the server settings, so
    ''' they must match the keys ZaldaLix holds.
    ''' </summary>
    Public Function Generate_BankPubKeyDigest(ByRef MyClsTeletransmissionEBICS As CLSTeletransmissionEBICS) As BankPubKeyDigests
        Dim Result As New BankPubKeyDigests
        With Result
            With .Authentication
                .Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
                .Version = MyClsTeletransmissionEBICS.Serveur.AuthentificationVersion
                ' The "Auth" and "Encr" arguments select which bank key ZaldaLix digests. The
                ' Version fields next to them come from the server settings.
                .Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyClsTeletransmissionEBICS, "Auth")
            End With
            With .Encryption
                .Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
                .Version = MyClsTeletransmissionEBICS.Serveur.EncryptionVersion

                .Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyClsTeletransmissionEBICS, "Encr")
            End With
        End With
        Return Result
    End Function
    ''' <summary>
    ''' In H005 the digests are computed from the bank's stored X.509 certificates instead of
    ''' through ZaldaLix, so those certificates must be loaded before this call.
    ''' </summary>
    Public Function H005_Generate_BankPubKeyDigest(ByRef MyClsTeletransmissionEBICS As CLSTeletransmissionEBICS) As EBICS_H005_ebicsRequest.StaticHeaderTypeBankPubKeyDigests
        Dim Result As New EBICS_H005_ebicsRequest.StaticHeaderTypeBankPubKeyDigests
        With Result
            With .Authentication
                .Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
                .Version = MyClsTeletransmissionEBICS.Serveur.AuthentificationVersion
                ' Each digest is taken over the stored certificate object for that usage,
                ' authentication or encryption, and is labelled SHA-256 by the URI above.
                .Value = CalculHashSHA256(MyClsTeletransmissionEBICS.Serveur.X509Auth.Obj_X509Certificate)
            End With
            With .Encryption
                .Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
                .Version = MyClsTeletransmissionEBICS.Serveur.EncryptionVersion
                .Value = CalculHashSHA256(MyClsTeletransmissionEBICS.Serveur.X509Encr.Obj_X509Certificate)
            End With
        End With
        Return Result
    End Function
    ''' <summary>
    ''' Builds the element that tells the bank which of its encryption keys protects the transaction
    ''' key, and carries that encrypted key.
    ''' </summary>
    Public Function Generate_DataEncryptionInfo(ByRef MyClsTeletransmissionEBICS As CLSTeletransmissionEBICS, ByRef TransactionKey As Byte()) As DataEncryptionInfo
        Dim Result As New DataEncryptionInfo
        With Result
            ' Marking the element authenticate = True places it among the nodes hashed by the
            ' Generate_AuthSignature functions, so it is covered by the request's authentication
            ' signature.
            .authenticate = True
            With .EncryptionPubKeyDigest
                .Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
                ' The version is fixed at "E002" here, while Generate_BankPubKeyDigest reads it
                ' from the server settings.
                .Version = "E002"

                .Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyClsTeletransmissionEBICS, "Encr")
            End With
            ' The key is stored as given. It is expected to be the encrypted transaction key
            ' produced by Generate_OrderData.
            .TransactionKey = TransactionKey
        End With
        Return Result

    End Function

    ''' <summary>
    ''' Prepares in-memory order data for upload in this order: compress, obtain a transaction key,
    ''' encrypt with AES, encode as base64, then cut into segments. The result holds the segments
    ''' and the encrypted transaction key.
    ''' </summary>
    Public Function Generate_OrderData(ByRef ByteOrderData As Byte(), ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As ClsEBICSOrderData
        Dim Result As New ClsEBICSOrderData
        Dim Compression As Byte()

        Dim cr As Integer
        ' Compression must come before encryption, because encrypted output no longer compresses.
        Compression = Compress.Compression(ByteOrderData)

        ' A key already on the transfer object is reused as is. Otherwise ZaldaLix generates one
        ' and encrypts it with the bank's encryption certificate.
        If MyCLSTeletransmissionEBICS.TransactionKey Is Nothing Then
            'chiffrer le contenu de OrderData avec AES
            GblClsZALDALIX.Reinit(Global_CLSTeletransmissionEBICS, "ENC")
            ' The global object, not the parameter, is passed to Reinit. The parameter only
            ' supplies the bank certificate.
            cr = GblClsZALDALIX.ZaldaLix_Generate_AESKEY(MyCLSTeletransmissionEBICS.Serveur.X509Encr)

            If cr <> 0 Then
                GestionExceptionEBICS(cr)
            End If

            ' Only the first lgEncryptedKey bytes of the shared buffer are the encrypted key, so
            ' the array is sized to exactly that count before copying.
            Result.TransactionKey = New Byte(GblClsZALDALIX.lgEncryptedKey - 1) {}
            Array.Copy(GblClsZALDALIX.EncryptedKey, Result.TransactionKey, GblClsZALDALIX.lgEncryptedKey)
        Else
            Result.TransactionKey = MyCLSTeletransmissionEBICS.TransactionKey
        End If

        ' Chiffrement_AES receives no key, so it works with the key ZaldaLix currently holds. In
        ' the reuse branch above, no new key is generated first.
        cr = GblClsZALDALIX.Chiffrement_AES(Compression)
        If cr <> 0 Then
            GestionExceptionEBICS(cr)
        End If
        ' The encrypted result is read from the shared buffer at once, before any other ZaldaLix
        ' call can replace it.
        Compression = GblClsZALDALIX.EncryptedData

        Dim base64compression As String
        base64compression = ToBase64(Compression)

        'Découpe le crypté par Segment de 1 Mo.
        Dim s As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(base64compression), False)
        ' Base64 text is pure ASCII, so its UTF-8 bytes match its characters one for one. Cutting
        ' at any byte offset therefore never splits a character, and the string length below
        ' equals the stream length.
        s.Seek(0, SeekOrigin.Begin)

        ' This is the index of the last segment. If MAX_SEGMENT_SIZE were 1000, a 2500-character
        ' string gives Int(2499/1000) = 2, so three segments. A 2000-character string gives 1, so
        ' two full segments. An empty string gives Int(-0.001) = -1, so the loop does not run and
        ' no segment is added.
        Dim nombre_de_tranches_1Mo As Integer = Int((base64compression.Length - 1) / MAX_SEGMENT_SIZE)
        For i = 0 To nombre_de_tranches_1Mo
            Dim Taille_tranche As Long
            If i = nombre_de_tranches_1Mo Then
                ' The last segment takes the remainder. With 2500 characters and a size of 1000,
                ' (2499 Mod 1000) + 1 = 500. With 2000 characters it is 999 + 1 = 1000, a full
                ' segment rather than zero.
                Taille_tranche = ((base64compression.Length - 1) Mod MAX_SEGMENT_SIZE) + 1
            Else
                Taille_tranche = MAX_SEGMENT_SIZE

            End If

            Dim tranche(Taille_tranche - 1) As Byte
            s.Read(tranche, 0, Taille_tranche)
            ' Segments are added in stream order. The receiver must join them in this same order
            ' before decoding.
            Result.TabSegments.Add(System.Text.Encoding.UTF8.GetString(tranche))
        Next


        Return Result
    End Function
    ''' <summary>
    ''' File-based version of the upload preparation. It releases large buffers and forces garbage
    ''' collection between steps to limit peak memory on big files.
    ''' </summary>
    Public Function Generate_OrderData(ByVal NomFichier As String, ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As ClsEBICSOrderData
        Dim Result As New ClsEBICSOrderData
        Dim Compression As Byte()
        Dim cr As Integer = 0
        ' Shows progress, and DoEvents lets the window repaint before the long compression blocks
        ' the UI thread.
        MyNotification(0, 10002, 0, Traduire("Compression du fichier"))
        Application.DoEvents()
        Compression = Compress.Compression(NomFichier)
        ' Collecting here frees memory used during compression before the encryption buffers are
        ' allocated.
        System.GC.Collect()


        ' Same key rule as the in-memory overload: reuse the existing transaction key, or generate
        ' a new one and copy its encrypted form into the result.
        If MyCLSTeletransmissionEBICS.TransactionKey Is Nothing Then
            'chiffrer le contenu de OrderData avec AES

            cr = GblClsZALDALIX.ZaldaLix_Generate_AESKEY(MyCLSTeletransmissionEBICS.Serveur.X509Encr)

            If cr <> 0 Then
                GestionExceptionEBICS(cr)
            End If

            Result.TransactionKey = New Byte(GblClsZALDALIX.lgEncryptedKey - 1) {}
            Array.Copy(GblClsZALDALIX.EncryptedKey, Result.TransactionKey, GblClsZALDALIX.lgEncryptedKey)
        Else
            Result.TransactionKey = MyCLSTeletransmissionEBICS.TransactionKey
        End If

        ' Encrypts with the key ZaldaLix holds. The output is left in the shared EncryptedData
        ' buffer.
        cr = GblClsZALDALIX.Chiffrement_AES(Compression)
        If cr <> 0 Then
            GestionExceptionEBICS(cr)
        End If
        'Je dois disposer du tableau Data crypté dans  la signature 
        Dim base64compression As Byte()
        ' Base64 encoding and conversion to bytes happen in one step, so only the byte form is
        ' kept for slicing.
        base64compression = System.Text.Encoding.UTF8.GetBytes(ToBase64(GblClsZALDALIX.EncryptedData))
        ' The shared encrypted buffer is dropped before collection, because the base64 bytes now
        ' hold the same data.
        GblClsZALDALIX.EncryptedData = Nothing
        System.GC.Collect()
        'Découpe le crypté par Segment de 1 Mo.
        Dim s As New MemoryStream(base64compression, False)
        s.Seek(0, SeekOrigin.Begin)

        ' Here Length counts bytes, but the segment arithmetic is the same as in the in-memory
        ' overload.
        Dim nombre_de_tranches_1Mo As Integer = Int((base64compression.Length - 1) / MAX_SEGMENT_SIZE)
        For i = 0 To nombre_de_tranches_1Mo
            Dim Taille_tranche As Long
            If i = nombre_de_tranches_1Mo Then
                Taille_tranche = ((base64compression.Length - 1) Mod MAX_SEGMENT_SIZE) + 1
            Else
                Taille_tranche = MAX_SEGMENT_SIZE

            End If

            Dim tranche(Taille_tranche - 1) As Byte
            s.Read(tranche, 0, Taille_tranche)
            Result.TabSegments.Add(System.Text.Encoding.UTF8.GetString(tranche))
        Next

        ' The full base64 copy and its stream are released, leaving only the segment strings in
        ' the result.
        base64compression = Nothing
        s.Dispose()
        System.GC.Collect()

        Return Result
    End Function

    ''' <summary>
    ''' Compresses UTF-8 text without encrypting or segmenting it, for order data sent unsecured.
    ''' </summary>
    Public Function Generate_UnsecuredOrderData(ByRef StrOrderData As String) As Byte()
        Dim Result As New ClsEBICSOrderData
        Dim Res As Byte() = Nothing

        '1 : on compresse  

        Try
            ' If an exception occurs, Res stays Nothing, but the Catch below throws, so a normal
            ' return always carries compressed bytes.
            Res = Compress.Compression(System.Text.Encoding.UTF8.GetBytes(StrOrderData))
        Catch ex As Exception
            ' Any compression error is reported as code 99999 with a fixed message, so the
            ' original exception text is lost.
            GestionExceptionEBICS(99999, "Probleme lors de la compression")
        End Try


        Return Res
    End Function

    ''' <summary>
    ''' Rebuilds downloaded order data in this order: join the segments, decode the base64, decrypt
    ''' with the transaction key, then decompress. This is the reverse of Generate_OrderData.
    ''' </summary>
    Public Function Extraction_Order_Data(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Byte()

        Dim Res As Byte()
        Dim SBUncompressed As New StringBuilder
        Dim cr As Integer = 0

        Dim i As Integer

        ' Segments must already be in transmission order, because they are joined with no
        ' separator or index check.
        For i = 0 To MyCLSTeletransmissionEBICS.TabSegments.Count - 1
            SBUncompressed.Append(MyCLSTeletransmissionEBICS.TabSegments(i))
        Next

        ' Decoding happens only after all segments are joined, because a single segment may end
        ' partway through a base64 group.
        Res = FromBase64(SBUncompressed.ToString)

        SBUncompressed = Nothing
        System.GC.Collect()
        '1 : Passe ZaldaLix en mode ENC

        GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "ENC")
        ' The transaction key on the transfer object is passed as received. ZaldaLix is expected
        ' to decrypt it with the client's encryption key in "ENC" mode.
        cr = GblClsZALDALIX.DeChiffrement_AES(MyCLSTeletransmissionEBICS.TransactionKey, Res)
        ' Only -1 from ZaldaLix triggers the second try through the Bouncy Castle routine. Any other
        ' non-zero code throws at once.
        If cr = -1 Then
            cr = GblClsZALDALIX.DeChiffrement_AES_Bouncy(MyCLSTeletransmissionEBICS.TransactionKey, Res)
        End If
        ' The code checked here is either ZaldaLix's or, after a -1, the Bouncy Castle result.
        If cr <> 0 Then
            GestionExceptionEBICS(cr)
        End If
        ' The decrypted bytes are read from the shared ZaldaLix buffer and are still compressed.
        Res = GblClsZALDALIX.ClearData
        ' Decompression is last because the data was compressed before it was encrypted.
        Res = Compress.Decompression(Res)

        Return Res
    End Function

End Module
