' Registers a client's EBICS keys with the bank and sends a first upload. INI sends the signature
' certificate, HIA sends the authentication and encryption certificates, and BTU_INI uploads a
' signature-data order in the initialisation phase. INI and HIA each follow the same sequence:
' store certificate data (Base64 text and a control hash) in SERV_EBICS_PROFIL, build an unsecured
' request whose order data is serialized key XML passed through Generate_UnsecuredOrderData, send
' it with Verificate_And_Send, check the answer with isValidResponse, then set INI or HIA = 'OK'
' on the profile row. BTU_INI builds a secured request with a signature block, bank key digests
' and an authentication signature, then sets STATUS = 'OK'. All three select the row by user,
' partner, host ID and server URL, and send SQL to BaseDeDonnees or General depending on
' glstBddSql.
Imports WindowsApplication1.EBICS_H005

Imports System.IO
Imports TurboDll
Imports Xceed.Ftp
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Threading
Imports System.Web
Imports Turbo_Teletransmission.ClasseEasyIT
Imports System.Data.SqlClient

Partial Public Module Classes_Teletransmission_EBICS

    ''' <summary>
    ''' Procédure de lettre d'initialisation
    ''' </summary>
    ''' <param name="MyCLSTeletransmissionEBICS"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function INI(ByVal MyCLSTeletransmissionEBICS As WindowsApplication1.Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS) As String
        ' Holds the transport code from Verificate_And_Send. It is then overwritten by the
        ' isValidResponse code, which is what INI returns as text.
        Dim MyErrorCode As Integer = 0
        Dim Req As String
        Dim boolRet As Integer
        Dim RequeteNonSecurisee As ebicsUnsecuredRequest
        Dim szXMLRequest As String
        Dim szXMLAnswer As String

        Dim MyLetter As String

        ' The signing device is probed only when Config_Cert_Sign contains "PKCS11", and this
        ' happens before any database write. Any other configuration goes straight to the profile
        ' update.
        If InStr(MyCLSTeletransmissionEBICS.Operation.clsEBICS.Config_Cert_Sign, "PKCS11") <> 0 Then
            MyNotification(MyNotifications.StatusProgressAuto, 10002, 0, "Vérification de la compatibilité du support")
            Dim essai As Byte() = Nothing

            Try
                ' Signs a single space encoded in UTF-8 as a test. A Nothing result is treated as
                ' an incompatible hardware certificate, and an exception lands in the Catch below.
                ' Each failure path shows a modal box, writes a debug log line and calls
                ' FermetureProgramme(0).
                essai = Generate_Signature(System.Text.Encoding.UTF8.GetBytes(" "), MyCLSTeletransmissionEBICS)
                If essai Is Nothing Then
                    ' When the shared global object exists and Liste_Erreurs is empty, a fixed
                    ' incompatibility message is shown. Otherwise the text of Liste_Erreurs is put
                    ' into the message and the log.
                    If Not Global_CLSTeletransmissionEBICS Is Nothing AndAlso Global_CLSTeletransmissionEBICS.Liste_Erreurs = "" Then
                        Dim MonMsgBox As New ClsModalMsgBox("certificat matériel incompatible", "Le certificat matériel est incompatible avec le protocole de signature EBICS (A005)." & vbNewLine _
                                                    & "L'initialisation des certificats est annulée.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        FrmDialogCommunication.ShowModalMsgBoxDialog(MonMsgBox)
                        ' Polls gBlnAttenteForm every 100 ms, so the calling thread waits until
                        ' the dialog clears the flag before logging and calling
                        ' FermetureProgramme.
                        While FrmDialogCommunication.gBlnAttenteForm
                            System.Threading.Thread.Sleep(100)
                        End While
                        Ecrit_Log_DEBUG("Generate_Signature a généré une erreur - possibilité support hardware incompatible")
                        FermetureProgramme(0)
                    Else
                        Dim MonMsgBox As New ClsModalMsgBox("Test du certificat matériel", "L'erreur suivante est intervenue : " & vbNewLine _
                                                & Global_CLSTeletransmissionEBICS.Liste_Erreurs & vbNewLine _
                                                & "L'initialisation des certificats est annulée.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        FrmDialogCommunication.ShowModalMsgBoxDialog(MonMsgBox)
                        While FrmDialogCommunication.gBlnAttenteForm
                            System.Threading.Thread.Sleep(100)
                        End While
                        Ecrit_Log_DEBUG("Vérification du support hardware - possibilité Support hardware incompatible " & Global_CLSTeletransmissionEBICS.Liste_Erreurs)
                        FermetureProgramme(0)
                    End If
                End If
            Catch ex As Exception
                ' Any exception from the probe ends here with a fixed message. Only ex.Message
                ' goes to the debug log, not into the box.
                Dim MonMsgBox As New ClsModalMsgBox("Test du certificat matériel", "Une erreur est intervenue lors de la vérification du certificat matériel." & vbNewLine _
                                                & "L'initialisation des certificats est annulée.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                FrmDialogCommunication.ShowModalMsgBoxDialog(MonMsgBox)
                While FrmDialogCommunication.gBlnAttenteForm
                    System.Threading.Thread.Sleep(100)
                End While
                Ecrit_Log_DEBUG(ex.Message)
                FermetureProgramme(0)
            End Try

        End If

        ' Stores the signature certificate as Base64 and its control hash on the matching profile
        ' row. Each identifier has its single quotes doubled before it is placed inside a quoted
        ' SQL literal, so a user ID AB'C becomes AB''C. The row must match USERID and PARTNERID
        ' and belong to a server whose HOSTID and URL both match.
        Req = "UPDATE SERV_EBICS_PROFIL SET CERT_SIGN_X509 = '" & ToBase64(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate) _
            & "', CERT_SIGN_HASH = '" & Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate) _
            & "' WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") _
            & "' AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") _
            & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") _
            & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"
        boolRet = 0
        ' The SQL database layer is used only when glstBddSql is set and contains the database
        ' name of the transmission module. In every other case the query goes to
        ' General.ExecuterRequete with an empty second argument.
        If Not glstBddSql Is Nothing AndAlso glstBddSql.Contains(SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD())) Then
            boolRet = BaseDeDonnees.ExecuterRequete(Req, Acces_Donnees.ListeModule.ModuleTransmission.BDD(), True, Nothing, True, -1, Nothing)
        Else
            boolRet = General.ExecuterRequete(Req, "")
        End If

        ' Builds the unsecured INI request. The header carries host, partner and user IDs, the
        ' order ID, order type INI with attribute DZNNN, fixed product fields, security medium
        ' "0000" and an empty mutable header.
        RequeteNonSecurisee = New ebicsUnsecuredRequest()
        RequeteNonSecurisee.Version = "H003"

        With RequeteNonSecurisee.header
            .authenticate = True
            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            .static.OrderDetails.OrderID = MyCLSTeletransmissionEBICS.OrderId
            .static.OrderDetails.OrderType = OrderTType.INI
            .static.OrderDetails.OrderAttribute = OrderAttributeType.DZNNN
            .static.Product.InstituteID = "EDITEUR EXEMPLE"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"
            .static.SecurityMedium = "0000"
            .mutable = New EmptyMutableHeaderType()
        End With

        With RequeteNonSecurisee.body
            ' The order data names the partner, the user and the signature algorithm version. It
            ' carries the public key twice: as the X509 data object and as an RSA key value that
            ' X509DataToRSAKey extracts from the same certificate.
            Dim OrderDataSignature As SignaturePubKeyOrderData = New SignaturePubKeyOrderData()
            OrderDataSignature.SignaturePubKeyInfo.X509Data = MyCLSTeletransmissionEBICS.Client.X509Sign
            OrderDataSignature.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            OrderDataSignature.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            OrderDataSignature.SignaturePubKeyInfo.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature
            OrderDataSignature.SignaturePubKeyInfo.PubKeyValue.RSAKeyValue = X509DataToRSAKey(MyCLSTeletransmissionEBICS.Client.X509Sign.Obj_X509Certificate)

            ' The key XML is serialized first and then passed through Generate_UnsecuredOrderData.
            ' The body's OrderData holds that result, not the raw XML.
            Dim XMLOrderDataSignature As String = SerializeObjectToXML(OrderDataSignature, GetType(SignaturePubKeyOrderData))
            .DataTransfer.OrderData.Value = Generate_UnsecuredOrderData(XMLOrderDataSignature)
        End With

        szXMLRequest = ""
        ' Serialization comes after header and body are filled, because the text sent to the
        ' server is taken from this snapshot.
        szXMLRequest = SerializeObjectToXML(RequeteNonSecurisee, GetType(ebicsUnsecuredRequest))

        'ENVOI 
        Communication.MyNotification(MyNotifications.StatusProgressAuto, 10002, 0, Traduire("Connexion au serveur bancaire"))
        szXMLAnswer = ""

        ' Verificate_And_Send fills szXMLAnswer. A nonzero code passes that raw answer to
        ' GestionExceptionEBICS.
        MyErrorCode = Verificate_And_Send(szXMLRequest, MyCLSTeletransmissionEBICS, szXMLAnswer, Nothing)

        'GESTION ERREUR POUR LETTRES OU TOUTE AUTRE ERREUR 
        If MyErrorCode <> 0 Then
            GestionExceptionEBICS(MyErrorCode, szXMLAnswer)
        End If

        ' The answer and the request just sent are given to isValidResponse. A nonzero code goes
        ' to GestionExceptionEBICS with an empty text, unlike the transport error above, which
        ' passes the answer.
        MyErrorCode = isValidResponse(szXMLAnswer, MyCLSTeletransmissionEBICS, RequeteNonSecurisee)

        'GESTION ERREUR POUR LETTRES OU TOUTE AUTRE ERREUR 
        If MyErrorCode <> 0 Then
            GestionExceptionEBICS(MyErrorCode, "")
        End If

        ''On met à jour les champs INI HIA
        Req = "UPDATE SERV_EBICS_PROFIL SET INI = 'OK' WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") _
            & "' AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") _
            & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") _
            & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"
        ' The preceding query sets INI = 'OK' on the same row that received the certificate, using
        ' the same routing between the two database layers.
        If Not glstBddSql Is Nothing AndAlso glstBddSql.Contains(SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD())) Then
            boolRet = BaseDeDonnees.ExecuterRequete(Req, Acces_Donnees.ListeModule.ModuleTransmission.BDD(), True, Nothing, True, -1, Nothing)
        Else
            boolRet = General.ExecuterRequete(Req, "")
        End If

        MyLetter = "LETTRE D'INITIALISATION  " & MyCLSTeletransmissionEBICS.Client.AlgoSignature & vbNewLine & vbNewLine & vbNewLine _
                  & "Date : " & Now() & vbNewLine _
                  & "Banque : " & MyCLSTeletransmissionEBICS.Serveur.URL & vbNewLine _
                  & "PartnerId : " & MyCLSTeletransmissionEBICS.Client.PartnerId & vbNewLine _
                  & "UserId : " & MyCLSTeletransmissionEBICS.Client.UserId & vbNewLine _
                  & "HOST ID : " & MyCLSTeletransmissionEBICS.Serveur.HostId & vbNewLine & vbNewLine & vbNewLine & vbNewLine _
                  & "Certificat : " & vbNewLine & "-----BEGIN CERTIFICATE-----" & vbNewLine _
                  & ToBase64(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate) & vbNewLine & "-----END CERTIFICATE-----" & vbNewLine & vbNewLine & vbNewLine _
                  & "Hash de controle : " & vbNewLine & vbNewLine _
                  & Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate) & vbNewLine _
                  & vbNewLine & "Signature : "

        ' CStr turns the validation code into text, so a code of 0 is returned as "0".
        Return CStr(MyErrorCode)

    End Function


    ''' <summary>
    ''' Procédure de lettre d'initialisation
    ''' </summary>
    ''' <param name="MyCLSTeletransmissionEBICS"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function HIA(ByVal MyCLSTeletransmissionEBICS As WindowsApplication1.Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS) As Integer
        ' Follows the same sequence as INI for the authentication and encryption keys, but with no
        ' hardware probe. The result is returned as an Integer.
        Dim MyErrorCode As Integer = 0
        Dim Req As String

        Dim RequeteNonSecurisee As ebicsUnsecuredRequest
        Dim szXMLRequest As String
        Dim szXMLAnswer As String

        Dim MyLetterAuth As String
        Dim MyLetterEncr As String


        ''On met à jour les champs Authentification et Encryption
        Req = "UPDATE SERV_EBICS_PROFIL SET CERT_AUTH_X509 = '" & ToBase64(Global_CLSTeletransmissionEBICS.Client.X509Auth.X509Certificate) _
            & "', CERT_ENCR_X509 = '" & ToBase64(Global_CLSTeletransmissionEBICS.Client.X509Encr.X509Certificate) _
            & "', CERT_AUTH_HASH = '" & Generate_Hash_For_X509_Certificate(Global_CLSTeletransmissionEBICS.Client.X509Auth.X509Certificate) _
            & "', CERT_ENCR_HASH = '" & Generate_Hash_For_X509_Certificate(Global_CLSTeletransmissionEBICS.Client.X509Encr.X509Certificate) _
            & "' WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") _
            & "' AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") _
            & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") _
            & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"
        ' The preceding UPDATE stores Base64 and a control hash for both certificates held by
        ' Global_CLSTeletransmissionEBICS, on the row selected by the parameter's user, partner,
        ' host and URL.
        Dim boolRet = 0
        If Not glstBddSql Is Nothing AndAlso glstBddSql.Contains(SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD())) Then
            boolRet = BaseDeDonnees.ExecuterRequete(Req, Acces_Donnees.ListeModule.ModuleTransmission.BDD(), True, Nothing, True, -1, Nothing)
        Else
            boolRet = General.ExecuterRequete(Req, "")
        End If

        ' The header is identical to the INI request except that the order type is HIA.
        RequeteNonSecurisee = New ebicsUnsecuredRequest()
        RequeteNonSecurisee.Version = "H003"

        With RequeteNonSecurisee.header
            .authenticate = True
            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            .static.OrderDetails.OrderID = MyCLSTeletransmissionEBICS.OrderId
            .static.OrderDetails.OrderType = OrderTType.HIA
            .static.OrderDetails.OrderAttribute = OrderAttributeType.DZNNN
            .static.Product.InstituteID = "EDITEUR EXEMPLE"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"
            .static.SecurityMedium = "0000"
            .mutable = New EmptyMutableHeaderType()
        End With

        With RequeteNonSecurisee.body

            ' Reinit is called with "AUTH" before the authentication fields are read and with
            ' "ENC" before the encryption fields. Each block of fields is filled right after its
            ' own call, so keep this order when moving lines.
            GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "AUTH")

            ' The HIA order data carries both public keys, each as X509 data plus an RSA key value
            ' with its algorithm version, followed by the partner and user IDs.
            Dim OrderDataAuthEncr As HIARequestOrderData = New HIARequestOrderData()
            OrderDataAuthEncr.AuthenticationPubKeyInfo.X509Data = MyCLSTeletransmissionEBICS.Client.X509Auth
            OrderDataAuthEncr.AuthenticationPubKeyInfo.PubKeyValue.RSAKeyValue = X509DataToRSAKey(MyCLSTeletransmissionEBICS.Client.X509Auth.Obj_X509Certificate)
            OrderDataAuthEncr.AuthenticationPubKeyInfo.AuthenticationVersion = MyCLSTeletransmissionEBICS.Client.AlgoAuthentification

            GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "ENC")

            OrderDataAuthEncr.EncryptionPubKeyInfo.X509Data = MyCLSTeletransmissionEBICS.Client.X509Encr
            OrderDataAuthEncr.EncryptionPubKeyInfo.PubKeyValue.RSAKeyValue = X509DataToRSAKey(MyCLSTeletransmissionEBICS.Client.X509Encr.Obj_X509Certificate)
            OrderDataAuthEncr.EncryptionPubKeyInfo.EncryptionVersion = MyCLSTeletransmissionEBICS.Client.AlgoEncryption
            OrderDataAuthEncr.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            OrderDataAuthEncr.UserID = MyCLSTeletransmissionEBICS.Client.UserId

            ' As in INI, the serialized XML goes through Generate_UnsecuredOrderData before it is
            ' placed in the body.
            Dim XMLOrderDataSignature As String = SerializeObjectToXML(OrderDataAuthEncr, GetType(HIARequestOrderData))
            .DataTransfer.OrderData.Value = Generate_UnsecuredOrderData(XMLOrderDataSignature)
        End With

        szXMLRequest = ""
        szXMLRequest = SerializeObjectToXML(RequeteNonSecurisee, GetType(ebicsUnsecuredRequest))

        'ENVOI 
        szXMLAnswer = ""

        ' Transport errors pass the raw answer to GestionExceptionEBICS. Validation errors below
        ' pass an empty text.
        MyErrorCode = Verificate_And_Send(szXMLRequest, MyCLSTeletransmissionEBICS, szXMLAnswer, Nothing)

        'GESTION ERREUR POUR LETTRES OU TOUTE AUTRE ERREUR 
        If MyErrorCode <> 0 Then
            GestionExceptionEBICS(MyErrorCode, szXMLAnswer)
        End If

        ' MyErrorCode is overwritten here, and this is the value HIA returns at the end.
        MyErrorCode = isValidResponse(szXMLAnswer, MyCLSTeletransmissionEBICS, RequeteNonSecurisee)

        'GESTION ERREUR POUR LETTRES OU TOUTE AUTRE ERREUR 
        If MyErrorCode <> 0 Then
            GestionExceptionEBICS(MyErrorCode, "")
        End If

        MyLetterAuth = "LETTRE D'INITIALISATION  " & MyCLSTeletransmissionEBICS.Client.AlgoAuthentification & vbNewLine & vbNewLine & vbNewLine _
            & "Date : " & Now() & vbNewLine _
            & "Banque : " & MyCLSTeletransmissionEBICS.Serveur.URL & vbNewLine _
            & "PartnerId : " & MyCLSTeletransmissionEBICS.Client.PartnerId & vbNewLine _
            & "UserId : " & MyCLSTeletransmissionEBICS.Client.UserId & vbNewLine _
            & "HOST ID : " & MyCLSTeletransmissionEBICS.Serveur.HostId & vbNewLine & vbNewLine & vbNewLine & vbNewLine _
            & "Certificat : " & vbNewLine & "-----BEGIN CERTIFICATE-----" & vbNewLine _
            & ToBase64(MyCLSTeletransmissionEBICS.Client.X509Auth.X509Certificate) & vbNewLine & "-----END CERTIFICATE-----" & vbNewLine & vbNewLine & vbNewLine _
            & "Hash de controle : " & vbNewLine & vbNewLine _
            & Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.Client.X509Auth.X509Certificate) & vbNewLine _
            & vbNewLine & "Signature : "

        MyLetterEncr = "LETTRE D'INITIALISATION  " & Global_CLSTeletransmissionEBICS.Client.AlgoEncryption & vbNewLine & vbNewLine & vbNewLine _
            & "Date : " & Now() & vbNewLine _
            & "Banque : " & Global_CLSTeletransmissionEBICS.Serveur.URL & vbNewLine _
            & "PartnerId : " & Global_CLSTeletransmissionEBICS.Client.PartnerId & vbNewLine _
            & "UserId : " & Global_CLSTeletransmissionEBICS.Client.UserId & vbNewLine _
            & "HOST ID : " & Global_CLSTeletransmissionEBICS.Serveur.HostId & vbNewLine & vbNewLine & vbNewLine & vbNewLine _
            & "Certificat : " & vbNewLine & "-----BEGIN CERTIFICATE-----" & vbNewLine _
            & ToBase64(Global_CLSTeletransmissionEBICS.Client.X509Encr.X509Certificate) & vbNewLine & "-----END CERTIFICATE-----" & vbNewLine & vbNewLine & vbNewLine _
            & "Hash de controle : " & vbNewLine & vbNewLine _
            & Generate_Hash_For_X509_Certificate(Global_CLSTeletransmissionEBICS.Client.X509Encr.X509Certificate) & vbNewLine _
            & vbNewLine & "Signature : "

        'ON UPDATE LE FICHIER CLIENT EN BDD
        Req = "UPDATE SERV_EBICS_PROFIL SET HIA = 'OK' WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") _
            & "' AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") _
            & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") _
            & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"
        ' The preceding query sets HIA = 'OK' on the profile row, with the same routing rule as
        ' the other updates.
        If Not glstBddSql Is Nothing AndAlso glstBddSql.Contains(SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD())) Then
            boolRet = BaseDeDonnees.ExecuterRequete(Req, Acces_Donnees.ListeModule.ModuleTransmission.BDD(), True, Nothing, True, -1, Nothing)
        Else
            boolRet = General.ExecuterRequete(Req, "")
        End If

        ' Returns the isValidResponse code as an Integer.
        Return MyErrorCode
    End Function
    ''' <summary>
    ''' Téléversement d'un fichier format EBICS. Utilisée pour tous les protocoles autres que TS
    ''' </summary>
    ''' <param name="MyCLSTeletransmissionEBICS"></param>
    Public Function BTU_INI(ByRef MyCLSTeletransmissionEBICS As WindowsApplication1.Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS) As Integer

        ' Runs in this order: fill the encryption info, build the signature block, fill the
        ' header, compute the authentication signature, report the compressed size, send,
        ' validate, then set STATUS = 'OK'.
        Dim MyErrorCode As Integer = 0

        ' Nouveau dev EBICS 3.0 
        Dim MyReq As ebicsRequest
        Dim RequestBodyObj As ebicsRequestbody
        Dim MyXMLRequest As String
        Dim MyXMLAnswer As String
        Dim VolumeEnvoye As Double
        Dim StringCompressee As String
        Dim Req As String
        Dim boolRet As Integer

        Communication.MyNotification(MyNotifications.StatusProgressAuto, 10001, 0, Traduire("Initialisation du transfert de fichier (EBICS 3.0) ") & " " & Path.GetFileName(MyCLSTeletransmissionEBICS.nomFichier))
        '*************************************************************************************
        '**************************FICHIER VA A LA BANQUE ************************************

        MyReq = New ebicsRequest()
        RequestBodyObj = MyReq.body

        With RequestBodyObj
            ' The encryption info block is flagged for authentication and carries the client's
            ' encryption algorithm version. Its transaction key is filled later from the OrderData
            ' result.
            .DataTransfer.DataEncryptionInfo.authenticate = True
            .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Version = MyCLSTeletransmissionEBICS.Client.AlgoEncryption
            ' The bank encryption key digest is declared as SHA-256 by this URI. Its value comes
            ' from ZaldaLix_GenerateBankPubKeyDigest with "Encr".
            .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
            .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyCLSTeletransmissionEBICS, "Encr")

            '********************************************************
            '*************** STEP : ETAPE 5 - DER SIGNATURE *********** 
            '********************************************************

            'gestion signature multiple
            Dim SignatureMultiple As New UserSignatureData
            ' When a file named like the upload plus ".sig" exists, the signatures in it are used
            ' instead of computing one here. Its bytes are decrypted with TripleDesDecrypt and
            ' deserialized into UserSignatureData.
            If File.Exists(MyCLSTeletransmissionEBICS.NomFichier & ".sig") Then
                Communication.MyNotification(MyNotifications.StatusProgressManual, 10002, 0, Traduire("Fichier envoyé en mode signature jointe"))
                'on prend le fichier .sig et on le met dans la signature multiple
                SignatureMultiple = DeserializeXMLToObject(TripleDesDecrypt(File.ReadAllBytes(MyCLSTeletransmissionEBICS.NomFichier & ".sig")), GetType(UserSignatureData))
                'on vérifie que la signature correspond bien à notre fichier - empreinte
                Dim hash = FromBase64(TurboDll.GestionDesFichiers.CalculHashSHA1Fichier(MyCLSTeletransmissionEBICS.NomFichier, ""))
                ' Each entry's X509SKI, compared as Base64, must equal the SHA-1 hash of the
                ' upload file from CalculHashSHA1Fichier. On a mismatch the .sig file is deleted
                ' and code 99999 goes to GestionExceptionEBICS. X509Data is then set to Nothing on
                ' every entry, so no certificate data is serialized with the order.
                For Each s As OrderSignatureData In SignatureMultiple.OrderSignatureDataCollection
                    If ToBase64(s.X509Data.X509SKI) <> ToBase64(hash) Then
                        IO.File.Delete(MyCLSTeletransmissionEBICS.NomFichier & ".sig")
                        GestionExceptionEBICS(99999, Traduire("Le fichier de signature ne correspond pas au fichier de remise."))
                    End If
                    'le certificat ne doit pas etre exporte avec les données de l'ordre donc on met Nothing
                    s.X509Data = Nothing
                Next
            Else
                'on a pas de fichier .sig , le fichier de signature et le fichier de remise doivent donc etre scelles ensemble
                Dim aSignatureVal As OrderSignatureData = New OrderSignatureData()
                ' Without a .sig file, a single entry is built from the client's partner, user and
                ' signature algorithm. Generate_Signature signs the upload itself, so file and
                ' signature are sealed together.
                aSignatureVal.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                aSignatureVal.UserID = MyCLSTeletransmissionEBICS.Client.UserId
                aSignatureVal.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature
                Communication.MyNotification(MyNotifications.StatusProgressManual, 10002, 0, Traduire("Scellement du fichier"))
                aSignatureVal.SignatureValue = Generate_Signature(MyCLSTeletransmissionEBICS)
                'on ajoute notre signature a la signature multiple en mémoire
                SignatureMultiple.OrderSignatureDataCollection.Add(aSignatureVal)
            End If

            'on a une signature multiple et on la sérialise pour la tranfo
            Dim XMLSignatureMultiple As String = SerializeObjectToXML(SignatureMultiple, GetType(UserSignatureData))

            'on rempli l'ordre data de la transaction , comme avec un fichier classique
            Dim OrderData As Classes_Teletransmission_EBICS.ClsEBICSOrderData = Generate_OrderData(System.Text.Encoding.UTF8.GetBytes(XMLSignatureMultiple), MyCLSTeletransmissionEBICS)
            ' The signature XML, encoded as UTF-8, was passed to Generate_OrderData, which returns
            ' a transaction key and segments. The XML itself is also written to the debug log.
            Ecrit_Log_DEBUG(XMLSignatureMultiple)

            ' The transaction key and segment 0 below both come from the same OrderData result.
            .DataTransfer.DataEncryptionInfo.TransactionKey = OrderData.TransactionKey

            ' H005 signature du premier segment
            .DataTransfer.SignatureData.authenticate = True
            ' Only the first segment of the signature order data is placed in SignatureData.
            .DataTransfer.SignatureData.Value = OrderData.TabSegments(0)

        End With

        With MyReq.header
            .authenticate = True

            ' The initialisation phase sends no segment number, so SegmentNumber stays Nothing.
            ' NumSegments below announces the segment count.
            .mutable.TransactionPhase = TransactionPhaseType.Initialisation

            .mutable.SegmentNumber = Nothing
            ' A fresh nonce from Generate_Nonce(32) and the local time from Now are set for this
            ' request.
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = Now
            .static.Product.InstituteID = "EDITEUR EXEMPLE"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"

            .static.OrderDetails.OrderType = OrderTType.BTU
            Dim BTUOrder = New WindowsApplication1.EBICS_H005.BTUParamsType
            With BTUOrder
                .Service = New WindowsApplication1.EBICS_H005.RestrictedServiceType
                .Service.ServiceName = "sct"
            End With

            'LES TYPES DE TRANSFERT VONT DANS LES PARAMETRES 
            If MyCLSTeletransmissionEBICS.Parameters IsNot Nothing Then
                ' Only parameters with a non-empty Name are copied into the FUL order parameters.
                ' A Nothing Parameters list adds none.
                For Each MyParam As Parameter In MyCLSTeletransmissionEBICS.Parameters
                    If MyParam.Name <> "" Then
                        .static.OrderDetails.FULOrderParams.ParameterCollection.Add(MyParam)
                    End If
                Next
            End If
            .static.OrderDetails.FULOrderParams.FileFormat.CountryCode = MyCLSTeletransmissionEBICS.FileCountry
            .static.OrderDetails.FULOrderParams.FileFormat.Value = MyCLSTeletransmissionEBICS.FileFormat
            'Si on a un fichier .sig joint c'est que notre fichier n'est pas signé par notre bic
            If File.Exists(MyCLSTeletransmissionEBICS.NomFichier & ".sig") Then
                ' The attribute is OZHNN when a .sig file accompanies the upload and DZHNN
                ' otherwise. File existence is tested again here rather than reusing the earlier
                ' test.
                .static.OrderDetails.OrderAttribute = OrderAttributeType.OZHNN
            Else
                .static.OrderDetails.OrderAttribute = OrderAttributeType.DZHNN
            End If
            .static.OrderDetails.OrderID = MyCLSTeletransmissionEBICS.OrderId


            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId

            ' The bank key digests come from Generate_BankPubKeyDigest for this client and server.
            .static.BankPubKeyDigests = Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)

            .static.SecurityMedium = "0000"

            ' NumSegmentsTotal is sent as text, so 3 becomes "3".
            .static.NumSegments = CStr(MyCLSTeletransmissionEBICS.NumSegmentsTotal)

            'chaque pas de phase devra etre signe

        End With

        ' The authentication signature is computed from the fully filled request. Any field
        ' changed after this line would not be covered by it.
        MyReq.AuthSignature = Generate_AuthSignature(MyReq, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)

        VolumeEnvoye = 0
        ' Sums the lengths of the segments held on MyCLSTeletransmissionEBICS, each divided by
        ' 1000, for the progress message. For example, segments of 1500 and 500 give 1.5 + 0.5 =
        ' 2. With NumSegmentsTotal = 0 the loop does not run and 0 is shown.
        For cpt = 0 To MyCLSTeletransmissionEBICS.NumSegmentsTotal - 1

            'Volume compressé = Volume Envoye
            VolumeEnvoye += MyCLSTeletransmissionEBICS.TabSegments(cpt).Length / 1000

        Next

        ' On stocke le volume de la requete à envoyer
        StringCompressee = "Envoi du fichier " & Path.GetFileName(MyCLSTeletransmissionEBICS.NomFichier) & " (Taille compressée : " & VolumeEnvoye & " Ko)"

        'ENVOI 
        Communication.MyNotification(MyNotifications.StatusProgressAuto, 10002, 0, StringCompressee)
        MyXMLRequest = ""
        ' Serialized after AuthSignature is set, so the request that is sent includes its
        ' signature.
        MyXMLRequest = SerializeObjectToXML(MyReq, GetType(ebicsRequest))

        'ENVOI 
        MyXMLAnswer = ""

        ' A transport error passes the answer text to GestionExceptionEBICS. The validation error
        ' below passes an empty text.
        MyErrorCode = Verificate_And_Send(MyXMLRequest, MyCLSTeletransmissionEBICS, MyXMLAnswer, Nothing)

        'GESTION ERREUR POUR LETTRES OU TOUTE AUTRE ERREUR 
        If MyErrorCode <> 0 Then
            GestionExceptionEBICS(MyErrorCode, MyXMLAnswer)
        End If


        ' isValidResponse is given the answer and the request object. Its code is the value
        ' returned.
        MyErrorCode = isValidResponse(MyXMLAnswer, MyCLSTeletransmissionEBICS, MyReq)

        'GESTION ERREUR POUR LETTRES OU TOUTE AUTRE ERREUR 
        If MyErrorCode <> 0 Then
            GestionExceptionEBICS(MyErrorCode, "")
        End If

        ' Gestion Statut
        Req = "UPDATE SERV_EBICS_PROFIL SET STATUS = 'OK' WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") _
        & "' AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") _
        & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") _
        & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"
        boolRet = 0
        ' The preceding query sets STATUS = 'OK' on the same profile row, routed like the other
        ' updates.
        If Not glstBddSql Is Nothing AndAlso glstBddSql.Contains(SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD())) Then
            boolRet = BaseDeDonnees.ExecuterRequete(Req, Acces_Donnees.ListeModule.ModuleTransmission.BDD(), True, Nothing, True, -1, Nothing)
        Else
            boolRet = General.ExecuterRequete(Req, "")
        End If
        ' Returns the validation code from isValidResponse.
        Return MyErrorCode
    End Function

End Module
