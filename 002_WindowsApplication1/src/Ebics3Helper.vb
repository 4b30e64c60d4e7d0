' Builds, sends and checks EBICS H005 requests for key management (INI, HIA, HPB, SPR and key
' renewal), for HAC and BTD downloads and for BTU uploads, then records the outcome in the
' SERV_EBICS_PROFIL, SERV_EBICS and RELANCE tables. The request methods share one path: they fill
' a request object from the shared CLSTeletransmissionEBICS instance, serialize it, and hand it to
' Verificate_And_Send with the request schemas. The response then goes to isValidResponse with the
' response schemas, and any non-zero code goes to GestionExceptionEBICS. Signed requests get their
' authentication signature as the last member set; INI and HIA go out unsigned. Transactions span
' several calls in a fixed order. The initialisation step fills TabSegments, TransactionKey and
' NumSegmentsTotal, a transfer step reuses TransactionID and those segments, and downloads end
' with a receipt.
Imports TurboDLL
Imports Acces_Donnees

Public Module Ebics3Helper

#Region "Service Key_Renewal"

    ''' <summary>
    ''' Opens a key renewal. The new certificates held in ClientNew are packed into order data for
    ''' the current order type, signed, passed through Generate_OrderData and announced in an
    ''' initialisation request with NumSegments "1". The order data itself is not sent here. Its
    ''' first segment is appended to TabSegments, and Key_Renewal_Tranfer must run next to send it
    ''' under the transaction that this request opens. Returns the code from isValidResponse.
    ''' </summary>
    Public Function Key_Renewal_Initialisation(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim err As Integer = 0

        Dim strOrderDataXML As String = ""
        Dim Ebics_Data As ClsEBICSOrderData

        ' HCS carries all three new public keys, HCA only the authentication and encryption keys,
        ' and PUB only the signature key. For any other order type no branch runs and
        ' strOrderDataXML stays empty, so an empty byte array goes on through the same steps.
        Select Case MyCLSTeletransmissionEBICS.OrderType
            Case OrderTType.HCS

                ' Each key entry pairs an X509 certificate from ClientNew with that key's
                ' algorithm version. PartnerID and UserID are taken from the current Client, so
                ' the renewal is filed under the existing identity.
                Dim struOrderData As EBICS_H005_ebicsRequest.HCSRequestOrderDataType = New EBICS_H005_ebicsRequest.HCSRequestOrderDataType

                'Certificat d'authentification
                struOrderData.AuthenticationPubKeyInfo = New EBICS_H005_ebicsRequest.AuthenticationPubKeyInfoType()
                With struOrderData.AuthenticationPubKeyInfo
                    .X509Data = New EBICS_H005_ebicsRequest.X509DataType()
                    .X509Data.X509Certificate = MyCLSTeletransmissionEBICS.ClientNew.X509Auth.Obj_X509Certificate
                    .AuthenticationVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoAuthentification
                End With

                'Certificat de chiffrement
                struOrderData.EncryptionPubKeyInfo = New EBICS_H005_ebicsRequest.EncryptionPubKeyInfoType()
                With struOrderData.EncryptionPubKeyInfo
                    .X509Data = New EBICS_H005_ebicsRequest.X509DataType()
                    .X509Data.X509Certificate = MyCLSTeletransmissionEBICS.ClientNew.X509Encr.Obj_X509Certificate
                    .EncryptionVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoEncryption
                End With

                'Certificat de signature
                struOrderData.SignaturePubKeyInfo = New EBICS_H005_ebicsRequest.SignaturePubKeyInfoType()
                With struOrderData.SignaturePubKeyInfo
                    .X509Data = New EBICS_H005_ebicsRequest.X509DataType()
                    .X509Data.X509Certificate = MyCLSTeletransmissionEBICS.ClientNew.X509Sign.Obj_X509Certificate
                    .SignatureVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoSignature
                End With

                'PartnerId et UserId
                struOrderData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                struOrderData.UserID = MyCLSTeletransmissionEBICS.Client.UserId

                'On sérialise la structure en XML
                Try
                    ' On a serialisation error, the method logs and throws before any network
                    ' exchange.
                    strOrderDataXML = SerializeObjectToXML(struOrderData, GetType(EBICS_H005_ebicsRequest.HCSRequestOrderDataType))

                    'Test
                    Dim StrPath As String = Application.StartupPath & "\ebics_HCS_request_" & MyCLSTeletransmissionEBICS.Client.PartnerId & MyCLSTeletransmissionEBICS.Client.UserId & ".xml"
                    ' The HCS order XML is also written next to the executable, under a name built
                    ' from PartnerId followed by UserId. A write failure only goes to the console
                    ' and does not stop the renewal.
                    Try
                        System.IO.File.WriteAllText(StrPath, strOrderDataXML)
                    Catch exWrite As Exception
                        Console.Write("HCS_REQUEST_DUMP" & exWrite.Message)
                    End Try

                Catch ex As Exception
                    ' The bare Throw rethrows the original exception with its stack trace intact,
                    ' after the console line that tags the failing request.
                    Console.Write("ERROR_CREATE_HCSREQUEST" & ex.Message)
                    Throw
                End Try


            Case OrderTType.HCA

                Dim struOrderData As EBICS_H005_ebicsRequest.HCARequestOrderDataType = New EBICS_H005_ebicsRequest.HCARequestOrderDataType

                'Certificat d'authentification
                struOrderData.AuthenticationPubKeyInfo = New EBICS_H005_ebicsRequest.AuthenticationPubKeyInfoType()
                With struOrderData.AuthenticationPubKeyInfo
                    .X509Data = New EBICS_H005_ebicsRequest.X509DataType()
                    .X509Data.X509Certificate = MyCLSTeletransmissionEBICS.ClientNew.X509Auth.Obj_X509Certificate
                    .AuthenticationVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoAuthentification
                End With

                'Certificat de chiffrement
                struOrderData.EncryptionPubKeyInfo = New EBICS_H005_ebicsRequest.EncryptionPubKeyInfoType()
                With struOrderData.EncryptionPubKeyInfo
                    .X509Data = New EBICS_H005_ebicsRequest.X509DataType()
                    .X509Data.X509Certificate = MyCLSTeletransmissionEBICS.ClientNew.X509Encr.Obj_X509Certificate
                    .EncryptionVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoEncryption
                End With

                'PartnerId et UserId
                struOrderData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                struOrderData.UserID = MyCLSTeletransmissionEBICS.Client.UserId

                'On sérialise la structure en XML
                Try
                    strOrderDataXML = SerializeObjectToXML(struOrderData, GetType(EBICS_H005_ebicsRequest.HCARequestOrderDataType))
                Catch ex As Exception
                    Console.Write("ERROR_CREATE_HCSREQUEST" & ex.Message)
                    Throw
                End Try

            Case OrderTType.PUB
                Dim struOrderData As New EBICS_H005_ebicsRequest.SignaturePubKeyOrderDataType


                'Certificat de signature

                struOrderData.SignaturePubKeyInfo = New EBICS_H005_ebicsRequest.SignaturePubKeyInfoType()
                With struOrderData.SignaturePubKeyInfo
                    .X509Data = New EBICS_H005_ebicsRequest.X509DataType()
                    .X509Data.X509Certificate = MyCLSTeletransmissionEBICS.ClientNew.X509Sign.Obj_X509Certificate
                    .SignatureVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoSignature
                End With

                'PartnerId et UserId
                struOrderData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                struOrderData.UserID = MyCLSTeletransmissionEBICS.Client.UserId

                'On sérialise la structure en XML
                Try
                    strOrderDataXML = SerializeObjectToXML(struOrderData, GetType(EBICS_H005_ebicsRequest.SignaturePubKeyOrderDataType))
                Catch ex As Exception
                    ' PUB failures get their own console tag, separate from the HCS and HCA
                    ' branches.
                    Console.Write("ERROR_CREATE_PUBREQUEST" & ex.Message)
                    Throw
                End Try

        End Select
        ' The order XML is encoded to UTF-8 once here and again below for the signature and the
        ' digest. All three therefore work on identical bytes only as long as strOrderDataXML is
        ' left unchanged between these steps.
        Dim bytesStrOrderData As Byte() = Text.Encoding.UTF8.GetBytes(strOrderDataXML)
        ' Generate_OrderData returns the processed order data as a list of segments plus the
        ' transaction key used for it. Only segment 0 is kept, which matches the NumSegments "1"
        ' announced in the header below.
        Ebics_Data = Generate_OrderData(bytesStrOrderData, MyCLSTeletransmissionEBICS)

        ' The segment is appended, not assigned. Key_Renewal_Tranfer sends TabSegments(0), so the
        ' list must be empty when this method starts; otherwise an older segment would be sent in
        ' place of this one.
        MyCLSTeletransmissionEBICS.TabSegments.Add(Ebics_Data.TabSegments(0))
        ' The key is kept on the shared object for the rest of the transaction. The request's
        ' DataEncryptionInfo takes its key from the separate signature-book call further down.
        MyCLSTeletransmissionEBICS.TransactionKey = Ebics_Data.TransactionKey

        'Creation de la ebics_request finale
        Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

        With strebicsRequest

            .Version = "H005"
            .Revision = "1"

            'creation du body
            With .body
                'creation du dataTransfer
                .DataTransfer = New EBICS_H005_ebicsRequest.DataTransferRequestType

                'creation du DataEncryptionInfo
                .DataTransfer.DataEncryptionInfo = New EBICS_H005_ebicsRequest.DataTransferRequestTypeDataEncryptionInfo
                ' In EBICS, elements flagged authenticate="true" are the ones covered by the
                ' authentication signature. Every flag set here therefore adds content to what
                ' H005_Generate_AuthSignature_ebicsRequest signs.
                .DataTransfer.DataEncryptionInfo.authenticate = True
                .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest = New EBICS_H005_ebicsRequest.DataEncryptionInfoTypeEncryptionPubKeyDigest

                ' The digest entry names version E002 and the SHA-256 algorithm URI, and its Value
                ' comes from GblClsZALDALIX with the "Encr" selector. Unlike BTU_INI and SPR, this
                ' method fixes the version instead of reading Client.AlgoEncryption.
                With .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest
                    .Version = "E002"
                    .Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
                    .Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyCLSTeletransmissionEBICS, "Encr")
                End With

                ' The signature book holds exactly one entry: the signature over the order XML.
                ' That entry is tagged with the current Client's PartnerId, UserId and signature
                ' algorithm, not with ClientNew's.
                Dim UsSignDtaSigBook As New EBICS_H005_ebicsRequest.UserSignatureDataSigBookType

                Dim theOrderSignatureData As New EBICS_H005_ebicsRequest.OrderSignatureDataType

                theOrderSignatureData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                theOrderSignatureData.UserID = MyCLSTeletransmissionEBICS.Client.UserId
                theOrderSignatureData.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature

                With theOrderSignatureData
                    ' Generate_Signature receives the same UTF-8 bytes that went to
                    ' Generate_OrderData above. This keeps the signature tied to exactly the data
                    ' that will be transferred.
                    .SignatureValue = Generate_Signature(Text.Encoding.UTF8.GetBytes(strOrderDataXML), MyCLSTeletransmissionEBICS)
                End With

                Dim lstSigs As New List(Of EBICS_H005_ebicsRequest.OrderSignatureDataType)
                lstSigs.Add(theOrderSignatureData)

                UsSignDtaSigBook.OrderSignatureData = lstSigs.ToArray

                ' The signature book is serialized and passed through Generate_OrderData on its
                ' own. The second ClsEBICSOrderData it returns supplies the transaction key for
                ' DataEncryptionInfo and the first segment for SignatureData.
                Dim userSignDoc As String = SerializeObjectToXML(UsSignDtaSigBook, GetType(EBICS_H005_ebicsRequest.UserSignatureDataSigBookType))

                Dim ebics_order_data As ClsEBICSOrderData

                ebics_order_data = Generate_OrderData(Text.Encoding.UTF8.GetBytes(userSignDoc), MyCLSTeletransmissionEBICS)

                .DataTransfer.DataEncryptionInfo.TransactionKey = ebics_order_data.TransactionKey

                'creation du signaturedata
                .DataTransfer.SignatureData = New EBICS_H005_ebicsRequest.DataTransferRequestTypeSignatureData
                ' SignatureData is flagged for authentication here, so it falls under the
                ' request's authentication signature. BTU_INI leaves this flag unset.
                .DataTransfer.SignatureData.authenticate = True
                .DataTransfer.SignatureData.Value = ebics_order_data.TabSegments(0)

                'creation du dataDigest
                .DataTransfer.DataDigest = New EBICS_H005_ebicsRequest.DataDigestType
                ' The digest's SignatureVersion is the current Client's algorithm, the same one
                ' written into the signature book.
                .DataTransfer.DataDigest.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature

                Dim stringDigest As String = String.Empty

                ' DataDigest is the Base64 text of the SHA-256 hash of the UTF-8 order XML. The
                ' 32-byte hash always gives 44 characters. The Using block disposes of the hash
                ' object once the value is taken.
                Using sha As New System.Security.Cryptography.SHA256Managed()

                    stringDigest = Convert.ToBase64String(sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(strOrderDataXML)))

                End Using

                .DataTransfer.DataDigest.Value = stringDigest

            End With

            'creation du header
            strebicsRequest.header = New EBICS_H005_ebicsRequest.ebicsRequestHeader
            With strebicsRequest.header
                .authenticate = True

                'creation du mutable
                .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Initialisation
                ' Initialisation carries no segment number, so SegmentNumber is cleared. The order
                ' data segment itself travels in the transfer phase handled by
                ' Key_Renewal_Tranfer.
                .mutable.SegmentNumber = Nothing


                'creation du static
                .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
                .static.Timestamp = DateTime.Now.ToString("o")


                'creation du product
                .static.Product = New EBICS_H005_ebicsRequest.StaticHeaderTypeProduct
                .static.Product.InstituteID = "EXEMPLE EDITEUR"
                .static.Product.Language = "FR"
                .static.Product.Value = "SUITE ENTREPRISE"


                .static.OrderDetails = New EBICS_H005_ebicsRequest.StaticHeaderOrderDetailsType

                ' Enum ToString returns the member name, so the admin order type reads HCS, HCA or
                ' PUB for the three branches above. OrderDetails.AdminOrderType is used without
                ' being created here, which relies on the StaticHeaderOrderDetailsType constructor
                ' providing it.
                .static.OrderDetails.AdminOrderType.Value = MyCLSTeletransmissionEBICS.OrderType.ToString()
                .static.OrderDetails.StandardOrderParams = New EBICS_H005_ebicsRequest.StandardOrderParamsType()


                .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
                .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId

                'Remplir avec H005_Generate_BankPubKeyDigest
                .static.BankPubKeyDigests = H005_Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)

                'creation de security medium
                .static.SecurityMedium = "0000"
                ' Fixed at "1" because Key_Renewal_Tranfer sends exactly one segment,
                ' TabSegments(0), flagged as the last.
                .static.NumSegments = "1"
            End With

            ' The authentication signature is computed at this point from the otherwise finished
            ' request object. Any field changed after this line would not be reflected in it,
            ' which is why every builder in this module assigns AuthSignature last.
            strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyCLSTeletransmissionEBICS)

        End With

        'Serialize
        Dim strSerialize As String = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
        Dim Liste_Erreurs As String = ""


        ' Maps each XML namespace to the schema file used to validate it. The files are read from
        ' the xsd3 folder under the executable's directory, and only these two namespaces are
        ' registered.
        Dim xsdSchemas As New Dictionary(Of String, String)()

        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        ' Verificate_And_Send takes the serialized request and the request schemas. Here
        ' Liste_Erreurs is passed as the third argument and is then handed to isValidResponse as
        ' the response text.
        err = Verificate_And_Send(strSerialize, MyCLSTeletransmissionEBICS, Liste_Erreurs, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, Liste_Erreurs)
        End If

        ' The dictionary is cleared before reuse because Dictionary.Add throws on a key that is
        ' already present. The same two namespaces now point at the response schemas.
        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        ' isValidResponse receives the request object as well as the response text. Its code is
        ' what this method returns.
        err = isValidResponse(Liste_Erreurs, MyCLSTeletransmissionEBICS, strebicsRequest, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If
        Dim strSQL As String

        ' Marks OK only the profile row for this UserId and PartnerId whose server matches both
        ' HostId and URL. ChaineSql doubles any quote inside each value.
        strSQL = "UPDATE SERV_EBICS_PROFIL SET STATUS = 'OK' " & _
            "WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' " & _
            "AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim err_UpdateEasyCertPath As Integer = 0

        ' The update goes through BaseDeDonnees when its list of SQL databases contains the
        ' transmission module's database, and through General.ExecuterRequete otherwise. The
        ' update's own code is stored separately and does not change the returned err.
        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If

        Return err

    End Function

    ''' <summary>
    ''' Second step of a key renewal. It sends the single segment that Key_Renewal_Initialisation
    ''' left in TabSegments(0), under the current TransactionID. Once the response passes
    ''' isValidResponse, it promotes the new certificate configuration to the profile's active
    ''' columns. Returns the code from isValidResponse.
    ''' </summary>
    Public Function Key_Renewal_Tranfer(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim err As Integer = 0

        'Creation de la ebics_request finale
        Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest()

        strebicsRequest.Version = "H005"
        strebicsRequest.Revision = "1"

        'creation du body
        strebicsRequest.body = New EBICS_H005_ebicsRequest.ebicsRequestBody
        With strebicsRequest.body

            'creation du dataTransfer
            .DataTransfer = New EBICS_H005_ebicsRequest.DataTransferRequestType

            'creation du OrderData
            .DataTransfer.OrderData = New EBICS_H005_ebicsRequest.DataTransferRequestTypeOrderData
            ' Only the first segment is sent, matching the NumSegments "1" announced at
            ' initialisation.
            .DataTransfer.OrderData.Value = MyCLSTeletransmissionEBICS.TabSegments(0)
        End With

        'creation du header
        strebicsRequest.header = New EBICS_H005_ebicsRequest.ebicsRequestHeader

        With strebicsRequest.header

            .authenticate = True

            ' Unlike the initialisation builders, this one creates the mutable header explicitly
            ' before filling it.
            .mutable = New EBICS_H005_ebicsRequest.MutableHeaderType()

            ' Segment 1 with lastSegment True closes the upload in a single transfer request.
            .mutable.SegmentNumber = New EBICS_H005_ebicsRequest.MutableHeaderTypeSegmentNumber()
            .mutable.SegmentNumber.lastSegment = True
            .mutable.SegmentNumber.Value = 1

            .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Transfer

            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            ' The transaction ID bytes become uppercase hex through ByteArrayToHexString. For
            ' example, the bytes {&H1A, &H2B} give "1A2B".
            .static.TransactionID = ByteArrayToHexString(MyCLSTeletransmissionEBICS.TransactionID)

        End With

        strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyCLSTeletransmissionEBICS)

        'Serialize
        Dim strSerialize As String = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
        Dim xsdSchemas As New Dictionary(Of String, String)()

        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")
        Dim strResponse As String = ""


        err = Verificate_And_Send(strSerialize, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, strebicsRequest, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If

        'Reinitialisation des cerificats originaux avec les nouveaux autres donnees
        Dim strSQL As String

        ' After acceptance, the *_NEW configuration columns are emptied and their values written
        ' into the active columns, and the password column is blanked. The new certificates are
        ' stored as Base64 with their hashes. Signature values come from
        ' MyCLSTeletransmissionEBICS.ClientNew; authentication and encryption values come from
        ' Global_CLSTeletransmissionEBICS.ClientNew.
        strSQL = "UPDATE SERV_EBICS_PROFIL SET CERT_AUTH_CONFIG_NEW = NULL, " & _
            "CERT_ENCR_CONFIG_NEW = NULL, " & _
            "CERT_SIGN_CONFIG_NEW = NULL, " & _
            "MOT_DE_PASSE = '', " & _
            "CERT_AUTH_CONFIG = '" & ChaineSql(MyCLSTeletransmissionEBICS.ClientNew.Config_Cert_Auth) & "', " & _
            "CERT_ENCR_CONFIG = '" & ChaineSql(MyCLSTeletransmissionEBICS.ClientNew.Config_Cert_Encr) & "', " & _
            "CERT_SIGN_CONFIG = '" & ChaineSql(MyCLSTeletransmissionEBICS.ClientNew.Config_Cert_Sign) & "', " & _
            "CERT_SIGN_X509 = '" & ToBase64(MyCLSTeletransmissionEBICS.ClientNew.X509Sign.X509Certificate) & "', " & _
            "CERT_SIGN_HASH = '" & Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.ClientNew.X509Sign.X509Certificate) & "', " & _
            "CERT_AUTH_X509 = '" & ToBase64(Global_CLSTeletransmissionEBICS.ClientNew.X509Auth.X509Certificate) & "', " & _
            "CERT_ENCR_X509 = '" & ToBase64(Global_CLSTeletransmissionEBICS.ClientNew.X509Encr.X509Certificate) & "', " & _
            "CERT_AUTH_HASH = '" & Generate_Hash_For_X509_Certificate(Global_CLSTeletransmissionEBICS.ClientNew.X509Auth.X509Certificate) & "', " & _
            "CERT_ENCR_HASH = '" & Generate_Hash_For_X509_Certificate(Global_CLSTeletransmissionEBICS.ClientNew.X509Encr.X509Certificate) & "' " & _
            "WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' " & _
            "AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"
        Dim err_UpdateEasyCertPath As Integer = 0
        ' Uses the same database routing as the initialisation step, so the update reaches
        ' whichever store holds the profile table.
        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If

        Return err

    End Function

#End Region

#Region "Service HAC"

    ''' <summary>
    ''' Starts a HAC download with an initialisation request whose body is empty. The response
    ''' supplies the total segment count, the first encrypted segment and the transaction key. If
    ''' that first segment is already the last, the data is extracted and processed here, and the
    ''' processing code replaces err. Otherwise HAC_TRANSFER fetches the remaining segments and
    ''' HAC_RECEIPT closes the transaction.
    ''' </summary>
    Public Function HAC_INI(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim err As Integer = 0

        'Creation de la ebics_request finale
        Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

        strebicsRequest.Version = "H005"
        strebicsRequest.Revision = "1"


        'creation du header
        With strebicsRequest.header

            ' The header, mutable and static parts are used here without being created. This
            ' method relies on the ebicsRequest constructor to provide them.
            .authenticate = True

            'creation du mutable
            .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing


            'creation du static
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = DateTime.Now.ToString("o")


            'creation du product
            .static.Product = New EBICS_H005_ebicsRequest.StaticHeaderTypeProduct
            .static.Product.InstituteID = "EXEMPLE EDITEUR"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"


            .static.OrderDetails = New EBICS_H005_ebicsRequest.StaticHeaderOrderDetailsType
            .static.OrderDetails.AdminOrderType = New EBICS_H005_ebicsRequest.StaticHeaderOrderDetailsTypeAdminOrderType
            ' The admin order type is created explicitly here before its value is set.
            ' StandardOrderParams below is left empty.
            .static.OrderDetails.AdminOrderType.Value = "HAC"

            .static.OrderDetails.StandardOrderParams = New EBICS_H005_ebicsRequest.StandardOrderParamsType

            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId

            'Remplir avec H005_Generate_BankPubKeyDigest
            .static.BankPubKeyDigests = H005_Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)

            'creation de security medium
            .static.SecurityMedium = "0000"

        End With

        'Creation du body
        strebicsRequest.body = New EBICS_H005_ebicsRequest.ebicsRequestBody

        ' The request is signed after the body is created, so the empty body is part of what the
        ' signature covers.
        strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyCLSTeletransmissionEBICS)

        'Serialize
        Dim UnsignedDataSerialized As String = ""
        UnsignedDataSerialized = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
        Dim strResponse As String = ""


        Dim xsdSchemas As New Dictionary(Of String, String)()

        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = Verificate_And_Send(UnsignedDataSerialized, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, strebicsRequest, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If

        ' After validation, the response text is deserialized to read NumSegments, the first
        ' OrderData segment and the encrypted transaction key.
        Dim myStrMsgReceiptInitialisation As New Ebics_H005_ebicsResponse.ebicsResponse

        myStrMsgReceiptInitialisation = DirectCast(DeserializeXMLToObject(strResponse, GetType(Ebics_H005_ebicsResponse.ebicsResponse)), Ebics_H005_ebicsResponse.ebicsResponse)

        ' NumSegmentsTotal drives HAC_TRANSFER's loop. That loop starts at segment 2 because
        ' segment 1 arrives in this response.
        MyCLSTeletransmissionEBICS.NumSegmentsTotal = CInt(myStrMsgReceiptInitialisation.header.static.NumSegments)

        ' This is element 0 of the download's segment list. TabSegments must be empty on entry so
        ' that later extraction sees the segments in order.
        MyCLSTeletransmissionEBICS.TabSegments.Add(myStrMsgReceiptInitialisation.body.DataTransfer.OrderData.Value)

        ' The transaction key is kept on the shared object for Extraction_Order_Data, whether it
        ' runs here or after the transfer loop.
        MyCLSTeletransmissionEBICS.TransactionKey = myStrMsgReceiptInitialisation.body.DataTransfer.DataEncryptionInfo.TransactionKey
        'Si c'est un message d'inititalisation avec un seul message, pas de reception

        Dim myOrderData As Byte()

        ' A lastSegment flag on the first response means the whole file fits in one segment. In
        ' that case Extraction_Order_Data turns the stored segment into the order bytes, and
        ' Controle_et_Decoupage_CFONB processes them.
        If myStrMsgReceiptInitialisation.header.mutable.SegmentNumber.lastSegment Then
            myOrderData = Extraction_Order_Data(MyCLSTeletransmissionEBICS)
            err = Controle_et_Decoupage_CFONB(MyCLSTeletransmissionEBICS, myOrderData)
        End If

        Dim strSQL As String

        strSQL = "UPDATE SERV_EBICS_PROFIL SET STATUS = 'OK' " & _
            "WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' " & _
            "AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim err_UpdateEasyCertPath As Integer = 0

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If

        Return err

    End Function

    ''' <summary>
    ''' Downloads segments 2 through NumSegmentsTotal of a transaction opened by HAC_INI, appending
    ''' each to TabSegments. Once the bank flags a segment as last, it processes the complete data.
    ''' The bound can move: if the announced final segment arrives without the bank's last flag,
    ''' NumSegmentsTotal grows by one and another request follows. If NumSegmentsTotal is below 2,
    ''' no request is sent and 0 is returned.
    ''' </summary>
    Public Function HAC_TRANSFER(ByRef MyClsTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim err As Integer = 0
        ' Starts at 2 because HAC_INI already stored segment 1.
        Dim CurrentSegment As Integer = 2

        ' The bound is reread on every pass, so raising NumSegmentsTotal inside the loop extends
        ' it.
        Do While CurrentSegment <= MyClsTeletransmissionEBICS.NumSegmentsTotal
            MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Réception du segment") & " " & CurrentSegment & "/" & MyClsTeletransmissionEBICS.NumSegmentsTotal)
            'Creation de la ebics_request finale
            Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

            strebicsRequest.Version = "H005"
            strebicsRequest.Revision = "1"

            'creation du header
            With strebicsRequest.header

                .authenticate = True
                'creation du static
                .static.Product = Nothing
                ' Transfer requests carry only HostID and TransactionID in the static header.
                ' Product is cleared just above.
                .static.HostID = MyClsTeletransmissionEBICS.Serveur.HostId
                .static.TransactionID = ByteArrayToHexString(MyClsTeletransmissionEBICS.TransactionID)

                'creation du mutable
                .mutable.SegmentNumber = New EBICS_H005_ebicsRequest.MutableHeaderTypeSegmentNumber
                .mutable.SegmentNumber.Value = CurrentSegment
                ' The last-segment flag is set only on the announced final number. With
                ' NumSegmentsTotal 3, the requests carry segment 2 with False and segment 3 with
                ' True.
                .mutable.SegmentNumber.lastSegment = IIf(CurrentSegment = MyClsTeletransmissionEBICS.NumSegmentsTotal, True, False)
                .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Transfer

            End With

            'Creation du body
            strebicsRequest.body = New EBICS_H005_ebicsRequest.ebicsRequestBody

            ' A new request and a new signature are built for every segment, since each one
            ' carries its own segment number and flag.
            strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyClsTeletransmissionEBICS)

            'Serialize
            Dim UnsignedDataSerialized As String = ""


            UnsignedDataSerialized = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
            Dim strResponse As String = ""

            Dim xsdSchemas As New Dictionary(Of String, String)()

            Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

            xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
            xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

            err = Verificate_And_Send(UnsignedDataSerialized, MyClsTeletransmissionEBICS, strResponse, xsdSchemas)
            If err <> 0 Then
                GestionExceptionEBICS(err, strResponse)
            End If

            xsdSchemas.Clear()
            xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
            xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

            err = isValidResponse(strResponse, MyClsTeletransmissionEBICS, strebicsRequest, xsdSchemas)

            If err <> 0 Then
                Call GestionExceptionEBICS(err, "")
            End If

            Dim strContentFile As New Ebics_H005_ebicsResponse.ebicsResponse

            strContentFile = DirectCast(DeserializeXMLToObject(strResponse, GetType(Ebics_H005_ebicsResponse.ebicsResponse)), Ebics_H005_ebicsResponse.ebicsResponse)
            ' Segments are appended in request order, so TabSegments(k - 1) holds segment k for
            ' the extraction step.
            MyClsTeletransmissionEBICS.TabSegments.Add(strContentFile.body.DataTransfer.OrderData.Value)

            ' The bank's flag, not the local counter, decides when the data is complete.
            If strContentFile.header.mutable.SegmentNumber.lastSegment Then

                ' With more than two segments, the data goes through the big-file methods, which
                ' take only the shared object. With two or fewer, the segments are assembled into
                ' one byte array and processed in memory. For example, a final count of 5 takes
                ' the big-file path, while 2 takes the in-memory one.
                If MyClsTeletransmissionEBICS.NumSegmentsTotal > 2 Then

                    err = Extraction_Order_Data_Big_File(MyClsTeletransmissionEBICS)

                    ' The extraction code is overwritten by the processing code, and only the
                    ' processing code is returned.
                    err = Controle_et_Decoupage_CFONB_BigFile(MyClsTeletransmissionEBICS)

                Else

                    Dim MyOrderDataArray() As Byte = Extraction_Order_Data(MyClsTeletransmissionEBICS)

                    err = Controle_et_Decoupage_CFONB(MyClsTeletransmissionEBICS, MyOrderDataArray)

                End If
                'Restoration du vrai nombre de segments
                MyClsTeletransmissionEBICS.NumSegmentsTotal = CurrentSegment

                Return err

            Else
                ' The announced final segment arrived without the bank's last flag, so the bound
                ' moves up by one. Example: NumSegmentsTotal is 3 and segment 3 comes back
                ' unflagged; the total becomes 4 and segment 4 is requested. If that segment is
                ' flagged, the count is then set to 4.
                If CurrentSegment = MyClsTeletransmissionEBICS.NumSegmentsTotal Then
                    If Not strContentFile.header.mutable.SegmentNumber.lastSegment Then
                        MyClsTeletransmissionEBICS.NumSegmentsTotal += 1
                    End If
                End If
            End If

            CurrentSegment += 1
        Loop

        ' Reached only when the loop body never runs, that is, when NumSegmentsTotal is below 2,
        ' so this returns 0.
        Return err

    End Function

    ''' <summary>
    ''' Closes a download transaction by sending a receipt with code "0" under the current
    ''' TransactionID. The receipt carries no segment number and no order data. Returns the
    ''' isValidResponse code.
    ''' </summary>
    Public Function HAC_RECEIPT(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim err As Integer = 0

        'Creation de la ebics_request finale
        Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

        strebicsRequest.Version = "H005"
        strebicsRequest.Revision = "1"

        'creation du header
        With strebicsRequest.header

            .authenticate = True
            'creation du static
            .static.Product = Nothing
            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.TransactionID = ByteArrayToHexString(MyCLSTeletransmissionEBICS.TransactionID)

            'creation du mutable
            .mutable.SegmentNumber = Nothing
            ' The receipt phase uses the same TransactionID as the transfer requests, so it must
            ' follow the segment loop of the same transaction.
            .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Receipt

        End With


        'creation du body
        With strebicsRequest.body
            .TransferReceipt = New EBICS_H005_ebicsRequest.ebicsRequestBodyTransferReceipt()
            .TransferReceipt.authenticate = True
            ' In EBICS, receipt code "0" is the positive acknowledgement for the downloaded data.
            .TransferReceipt.ReceiptCode = "0"
        End With


        strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyCLSTeletransmissionEBICS)

        'Serialize
        Dim UnsignedDataSerialized As String = ""


        UnsignedDataSerialized = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
        Dim strResponse As String = ""


        Dim xsdSchemas As New Dictionary(Of String, String)()

        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = Verificate_And_Send(UnsignedDataSerialized, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, strebicsRequest, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If

        Return err

    End Function

#End Region

#Region "Service Client Bank Teletransmission (BTD & BTU )"

#Region " Service BTD"


    ''' <summary>
    ''' Follows the same initialisation flow as HAC_INI. The differences are the BTD order type and
    ''' the BTDOrderParams built by GetServiceBTD from the EBICS3_SERVICE table for the transfer's
    ''' FileFormat. The response fills NumSegmentsTotal, TabSegments and TransactionKey for
    ''' BTD_TRANSFER, and a single-segment answer is processed immediately.
    ''' </summary>
    Public Function BTD_INI(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim err As Integer = 0

        'Creation de la ebics_request finale
        Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

        'creation du header
        With strebicsRequest.header

            .authenticate = True

            'creation du mutable
            .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing

            'creation du static
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = DateTime.Now.ToString("o")

            'creation du product
            .static.Product = New EBICS_H005_ebicsRequest.StaticHeaderTypeProduct
            .static.Product.InstituteID = "EXEMPLE EDITEUR"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"

            .static.OrderDetails = New EBICS_H005_ebicsRequest.StaticHeaderOrderDetailsType

            .static.OrderDetails.AdminOrderType = New EBICS_H005_ebicsRequest.StaticHeaderOrderDetailsTypeAdminOrderType
            .static.OrderDetails.AdminOrderType.Value = "BTD"
            ' The service parameters are resolved before any network exchange. A file format with
            ' no EBICS3_SERVICE row is therefore reported before the request goes out.
            .static.OrderDetails.BTDOrderParams = GetServiceBTD(MyCLSTeletransmissionEBICS)

            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId

            'Remplir avec H005_Generate_BankPubKeyDigest
            .static.BankPubKeyDigests = H005_Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)

            'creation de security medium
            .static.SecurityMedium = "0000"

        End With

        'Creation du body
        strebicsRequest.body = New EBICS_H005_ebicsRequest.ebicsRequestBody

        strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyCLSTeletransmissionEBICS)

        'Serialize
        Dim UnsignedDataSerialized As String = ""
        UnsignedDataSerialized = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
        Dim strResponse As String = ""
        Dim xsdSchemas As New Dictionary(Of String, String)()
        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = Verificate_And_Send(UnsignedDataSerialized, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, strebicsRequest, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If
        Dim myStrMsgReceiptInitialisation As New Ebics_H005_ebicsResponse.ebicsResponse

        ' The response is deserialized through the Classes_Teletransmission_EBICS qualifier, into
        ' the same ebicsResponse type that HAC_INI uses.
        myStrMsgReceiptInitialisation = DirectCast(Classes_Teletransmission_EBICS.DeserializeXMLToObject(strResponse, GetType(Ebics_H005_ebicsResponse.ebicsResponse)), Ebics_H005_ebicsResponse.ebicsResponse)

        MyCLSTeletransmissionEBICS.NumSegmentsTotal = CInt(myStrMsgReceiptInitialisation.header.static.NumSegments)

        MyCLSTeletransmissionEBICS.TabSegments.Add(myStrMsgReceiptInitialisation.body.DataTransfer.OrderData.Value)

        MyCLSTeletransmissionEBICS.TransactionKey = myStrMsgReceiptInitialisation.body.DataTransfer.DataEncryptionInfo.TransactionKey
        'Si c'est un message d'inititalisation avec un seul message, pas de reception
        Dim myOrderData As Byte()

        ' A single-segment BTD answer is extracted and processed here. Otherwise BTD_TRANSFER
        ' continues from segment 2.
        If myStrMsgReceiptInitialisation.header.mutable.SegmentNumber.lastSegment Then
            myOrderData = Extraction_Order_Data(MyCLSTeletransmissionEBICS)
            err = Controle_et_Decoupage_CFONB(MyCLSTeletransmissionEBICS, myOrderData)
        End If

        Dim strSQL As String
        strSQL = "UPDATE SERV_EBICS_PROFIL SET STATUS = 'OK' " &
            "WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' " &
            "AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim err_UpdateEasyCertPath As Integer = 0

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If

        Return err

    End Function
    ''' <summary>
    ''' The segment loop for BTD downloads. It follows HAC_TRANSFER step by step, including the
    ''' bound that grows when the last flag is late and the switch to the big-file path above two
    ''' segments.
    ''' </summary>
    Public Function BTD_TRANSFER(ByRef MyClsTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim err As Integer = 0
        ' Segment 1 came with BTD_INI's response, so fetching starts at 2.
        Dim CurrentSegment As Integer = 2

        Do While CurrentSegment <= MyClsTeletransmissionEBICS.NumSegmentsTotal
            MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Réception du segment") & " " & CurrentSegment & "/" & MyClsTeletransmissionEBICS.NumSegmentsTotal)
            'Creation de la ebics_request finale
            Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

            strebicsRequest.Version = "H005"
            strebicsRequest.Revision = "1"

            'creation du header
            With strebicsRequest.header

                .authenticate = True
                'creation du static
                .static.Product = Nothing
                .static.HostID = MyClsTeletransmissionEBICS.Serveur.HostId
                .static.TransactionID = ByteArrayToHexString(MyClsTeletransmissionEBICS.TransactionID)

                'creation du mutable
                .mutable.SegmentNumber = New EBICS_H005_ebicsRequest.MutableHeaderTypeSegmentNumber
                .mutable.SegmentNumber.Value = CurrentSegment
                .mutable.SegmentNumber.lastSegment = IIf(CurrentSegment = MyClsTeletransmissionEBICS.NumSegmentsTotal, True, False)
                .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Transfer

            End With

            'Creation du body
            strebicsRequest.body = New EBICS_H005_ebicsRequest.ebicsRequestBody

            strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyClsTeletransmissionEBICS)

            'Serialize
            Dim UnsignedDataSerialized As String = ""
            UnsignedDataSerialized = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
            Dim strResponse As String = ""
            Dim xsdSchemas As New Dictionary(Of String, String)()
            Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

            xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
            xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

            err = Verificate_And_Send(UnsignedDataSerialized, MyClsTeletransmissionEBICS, strResponse, xsdSchemas)
            If err <> 0 Then
                GestionExceptionEBICS(err, strResponse)
            End If

            xsdSchemas.Clear()
            xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
            xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

            err = isValidResponse(strResponse, MyClsTeletransmissionEBICS, strebicsRequest, xsdSchemas)

            If err <> 0 Then
                Call GestionExceptionEBICS(err, "")
            End If

            Dim strContentFile As New Ebics_H005_ebicsResponse.ebicsResponse

            strContentFile = DirectCast(Classes_Teletransmission_EBICS.DeserializeXMLToObject(strResponse, GetType(Ebics_H005_ebicsResponse.ebicsResponse)), Ebics_H005_ebicsResponse.ebicsResponse)
            MyClsTeletransmissionEBICS.TabSegments.Add(strContentFile.body.DataTransfer.OrderData.Value)

            If strContentFile.header.mutable.SegmentNumber.lastSegment Then

                ' The threshold applies to the final count. With three or more segments,
                ' Extraction_Order_Data_Big_File and Controle_et_Decoupage_CFONB_BigFile handle
                ' the data.
                If MyClsTeletransmissionEBICS.NumSegmentsTotal > 2 Then

                    err = Classes_Teletransmission_EBICS.Extraction_Order_Data_Big_File(MyClsTeletransmissionEBICS)

                    err = Controle_et_Decoupage_CFONB_BigFile(MyClsTeletransmissionEBICS)

                Else

                    Dim MyOrderDataArray() As Byte = Classes_Teletransmission_EBICS.Extraction_Order_Data(MyClsTeletransmissionEBICS)

                    err = Classes_Teletransmission_EBICS.Controle_et_Decoupage_CFONB(MyClsTeletransmissionEBICS, MyOrderDataArray)

                End If
                'Restoration du vrai nombre de segments
                MyClsTeletransmissionEBICS.NumSegmentsTotal = CurrentSegment

                Return err

            Else
                If CurrentSegment = MyClsTeletransmissionEBICS.NumSegmentsTotal Then
                    If Not strContentFile.header.mutable.SegmentNumber.lastSegment Then
                        MyClsTeletransmissionEBICS.NumSegmentsTotal += 1
                    End If
                End If
            End If

            CurrentSegment += 1
        Loop

        Return err

    End Function

    ''' <summary>
    ''' Ends a BTD download with receipt code "0" for the current TransactionID, mirroring
    ''' HAC_RECEIPT. Call it after BTD_TRANSFER has gathered every segment.
    ''' </summary>
    Public Function BTD_RECEIPT(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim err As Integer = 0

        'Creation de la ebics_request finale
        Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

        strebicsRequest.Version = "H005"
        strebicsRequest.Revision = "1"

        'creation du header
        With strebicsRequest.header

            .authenticate = True
            'creation du static
            .static.Product = Nothing
            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.TransactionID = ByteArrayToHexString(MyCLSTeletransmissionEBICS.TransactionID)

            'creation du mutable
            .mutable.SegmentNumber = Nothing
            .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Receipt

        End With


        'creation du body
        With strebicsRequest.body
            .TransferReceipt = New EBICS_H005_ebicsRequest.ebicsRequestBodyTransferReceipt()
            .TransferReceipt.authenticate = True
            .TransferReceipt.ReceiptCode = "0"
        End With


        strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyCLSTeletransmissionEBICS)

        'Serialize
        Dim UnsignedDataSerialized As String = ""


        UnsignedDataSerialized = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
        Dim strResponse As String = ""
        Dim xsdSchemas As New Dictionary(Of String, String)()

        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = Verificate_And_Send(UnsignedDataSerialized, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, strebicsRequest, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If

        Return err
    End Function

#End Region

#Region "Service BTU"

    ''' <summary>
    ''' Opens a BTU upload of the file named by NomFichier. The signature book comes either from a
    ''' .sig file beside the upload or from a signature made here with the current Client. The file
    ''' digest comes from Calculer_Hash_Fichier. The file segments are not sent here: TabSegments
    ''' must already hold NumSegmentsTotal segments, which BTU_TRANSFER sends next. After
    ''' acceptance, the order id is saved on the RELANCE row and the profile is marked OK.
    ''' </summary>
    Public Function BTU_INI(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim err As Integer = 0

        MyNotification(0, 10001, 0, TurboDLL.General.Traduire("Initialisation du transfert de fichier") & " " & System.IO.Path.GetFileName(MyCLSTeletransmissionEBICS.NomFichier))

        'Creation de la ebics_request finale
        Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

        strebicsRequest.Version = "H005"
        strebicsRequest.Revision = "1"

        'creation du body
        Dim isSignatureJointe As Boolean = False

        With strebicsRequest.body

            'creation du dataTransfer
            .DataTransfer = New EBICS_H005_ebicsRequest.DataTransferRequestType

            'creation du DataEncryptionInfo
            .DataTransfer.DataEncryptionInfo = New EBICS_H005_ebicsRequest.DataTransferRequestTypeDataEncryptionInfo
            .DataTransfer.DataEncryptionInfo.authenticate = True

            ' Unlike the key renewal, the digest version here is the Client's configured
            ' encryption algorithm.
            With .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest
                .Version = MyCLSTeletransmissionEBICS.Client.AlgoEncryption
                .Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
                .Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyCLSTeletransmissionEBICS, "Encr")
            End With

            Dim theUserSignatureData As UserSignatureData

            Dim theUsSignDtaSigBook As New EBICS_H005_ebicsRequest.UserSignatureDataSigBookType
            Dim strSerializeUserSignaturehdahada As String

            ' A .sig file beside the upload holds signatures made earlier. Its bytes are decrypted
            ' by Communication.TripleDesDecrypt and deserialized into UserSignatureData.
            If System.IO.File.Exists(MyCLSTeletransmissionEBICS.NomFichier & ".sig") Then
                MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Fichier envoyé en mode signature jointe"))

                ' A file that fails to decrypt or deserialize raises here, before any network
                ' exchange.
                theUserSignatureData = DirectCast(Classes_Teletransmission_EBICS.DeserializeXMLToObject(Communication.TripleDesDecrypt(System.IO.File.ReadAllBytes(MyCLSTeletransmissionEBICS.NomFichier & ".sig")), GetType(UserSignatureData)), UserSignatureData)

                ' CalculHashSHA1Fichier hashes the upload file. Each signature's X509SKI,
                ' converted to Base64, must equal that hash. On a mismatch, the .sig file is
                ' deleted and code 99999 goes to GestionExceptionEBICS.
                Dim hash1 As String = GestionDesFichiers.CalculHashSHA1Fichier(MyCLSTeletransmissionEBICS.NomFichier, "")

                For Each infoSign As OrderSignatureData In theUserSignatureData.OrderSignatureDataCollection
                    If Classes_Teletransmission_EBICS.ToBase64(infoSign.X509Data.X509SKI) <> hash1 Then
                        System.IO.File.Delete(MyCLSTeletransmissionEBICS.NomFichier & ".sig")
                        Classes_Teletransmission_EBICS.GestionExceptionEBICS(99999, TurboDLL.General.Traduire("Le fichier de signature ne correspond pas au fichier de remise."))
                    End If

                    ' X509Data is dropped from each entry once it has been checked. Only
                    ' PartnerID, UserID, SignatureVersion and SignatureValue are copied into the
                    ' request's OrderSignatureDataType below.
                    infoSign.X509Data = Nothing
                Next

                Dim lstSigs As New List(Of EBICS_H005_ebicsRequest.OrderSignatureDataType)

                For Each infoSign As OrderSignatureData In theUserSignatureData.OrderSignatureDataCollection
                    Dim newSign As New EBICS_H005_ebicsRequest.OrderSignatureDataType

                    newSign.PartnerID = infoSign.PartnerID
                    newSign.UserID = infoSign.UserID
                    newSign.SignatureVersion = infoSign.SignatureVersion
                    newSign.SignatureValue = infoSign.SignatureValue

                    lstSigs.Add(newSign)
                Next

                theUsSignDtaSigBook.OrderSignatureData = lstSigs.ToArray

                ' Set only on this branch. GetServiceBTU turns it into the SignatureFlag, so the
                ' header tells the bank whether signatures came from a .sig file.
                isSignatureJointe = True
            Else

                ' Without a .sig file, exactly one signature is produced here under the current
                ' Client's identity and algorithm.
                Dim theOrderSignatureData As New EBICS_H005_ebicsRequest.OrderSignatureDataType

                theOrderSignatureData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                theOrderSignatureData.UserID = MyCLSTeletransmissionEBICS.Client.UserId
                theOrderSignatureData.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature

                MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Scellement du fichier"))
                ' This call passes only the shared object, unlike the byte-array overload used for
                ' the key renewal, SPR and INI.
                theOrderSignatureData.SignatureValue = Generate_Signature(MyCLSTeletransmissionEBICS)

                Dim lstSigs As New List(Of EBICS_H005_ebicsRequest.OrderSignatureDataType)
                lstSigs.Add(theOrderSignatureData)

                theUsSignDtaSigBook.OrderSignatureData = lstSigs.ToArray
            End If


            strSerializeUserSignaturehdahada = SerializeObjectToXML(theUsSignDtaSigBook, GetType(EBICS_H005_ebicsRequest.UserSignatureDataSigBookType))

            Dim ebics_order_data As ClsEBICSOrderData

            ' The serialized signature book is passed through Generate_OrderData. Its transaction
            ' key fills DataEncryptionInfo and its first segment fills SignatureData, and the same
            ' XML is also written to the debug log.
            ebics_order_data = Generate_OrderData(Text.Encoding.UTF8.GetBytes(strSerializeUserSignaturehdahada), MyCLSTeletransmissionEBICS)
            Ecrit_Log_DEBUG(strSerializeUserSignaturehdahada)
            .DataTransfer.DataEncryptionInfo.TransactionKey = ebics_order_data.TransactionKey

            'creation du signaturedata
            .DataTransfer.SignatureData = New EBICS_H005_ebicsRequest.DataTransferRequestTypeSignatureData

            ' Only segment 0 of the signature book's order data is used, so that result is
            ' expected to fit in one segment.
            .DataTransfer.SignatureData.Value = ebics_order_data.TabSegments(0)

            'creation du dataDigest
            .DataTransfer.DataDigest = New EBICS_H005_ebicsRequest.DataDigestType
            .DataTransfer.DataDigest.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature

            ' The digest is the Base64 SHA-256 computed with supprimerCRLF True. The bytes hashed
            ' are therefore those returned by Filtrage_char_EBICS, not the raw file.
            Dim stringDigest As String = Calculer_Hash_Fichier(MyCLSTeletransmissionEBICS.NomFichier, True)

            .DataTransfer.DataDigest.Value = stringDigest

        End With

        'creation du header
        With strebicsRequest.header

            .authenticate = True


            'creation du mutable

            .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing

            'creation du static
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = DateTime.Now.ToString("o")

            'creation du product
            .static.Product = New EBICS_H005_ebicsRequest.StaticHeaderTypeProduct
            .static.Product.InstituteID = "EXEMPLE EDITEUR"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"


            .static.OrderDetails = New EBICS_H005_ebicsRequest.StaticHeaderOrderDetailsType

            ' AdminOrderType is used here without being created, which relies on the
            ' StaticHeaderOrderDetailsType constructor providing it. BTD_INI creates it
            ' explicitly.
            .static.OrderDetails.AdminOrderType.Value = "BTU"
            ' GetServiceBTU reads the EBICS3_SERVICE row for FileFormat and adds the transfer's
            ' parameters, plus the signature flag decided above.
            .static.OrderDetails.BTUOrderParams = GetServiceBTU(MyCLSTeletransmissionEBICS, isSignatureJointe)

            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId

            'Remplir avec H005_Generate_BankPubKeyDigest
            .static.BankPubKeyDigests = H005_Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)

            'creation de security medium
            .static.SecurityMedium = "0000"
            ' NumSegmentsTotal must already be set when this method is called. It is announced to
            ' the bank here and also bounds both the size estimate below and BTU_TRANSFER.
            .static.NumSegments = MyCLSTeletransmissionEBICS.NumSegmentsTotal

        End With

        strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyCLSTeletransmissionEBICS)

        'estimation du poids du message                
        Dim poids As Double = 0

        ' The size is the sum of the segment lengths divided by 1000; for example, segments of
        ' 1,000,000 and 250,000 give 1250 in the message. Indexes 0 through NumSegmentsTotal - 1
        ' must all exist in TabSegments.
        For CurrentSegment As Integer = 0 To MyCLSTeletransmissionEBICS.NumSegmentsTotal - 1
            poids += (MyCLSTeletransmissionEBICS.TabSegments(CurrentSegment).Length) / 1000
        Next

        Dim StrMsg As String = "Envoi du fichier " & System.IO.Path.GetFileName(MyCLSTeletransmissionEBICS.NomFichier) & " (Taille compressée : " & poids & " Ko)"

        MyNotification(0, 10002, 0, StrMsg)


        'Serialize
        Dim UnsignedDataSerialized As String = ""
        UnsignedDataSerialized = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))

        Dim xsdSchemas As New Dictionary(Of String, String)()

        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")
        Dim strResponse As String = ""

        err = Verificate_And_Send(UnsignedDataSerialized, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        ' A non-zero code is handed to GestionExceptionEBICS before the RELANCE row and the
        ' profile status are written.
        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, strebicsRequest, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If

        ' In H005 the bank gives the order id: the RELANCE row of the file keeps that one.
        BaseDeDonnees.ExecuterRequete("UPDATE RELANCE SET ORDERID = @ORDERID WHERE NOM_FICHIER = @NOM_FICHIER AND IDEXE = @IDEXE", ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1,
            New List(Of SqlClient.SqlParameter) From {New SqlClient.SqlParameter("@ORDERID", MyCLSTeletransmissionEBICS.OrderId), New SqlClient.SqlParameter("@NOM_FICHIER", MyCLSTeletransmissionEBICS.NomFichier), New SqlClient.SqlParameter("@IDEXE", General.gintIDEXE)})

        Dim strSQL As String
        strSQL = "UPDATE SERV_EBICS_PROFIL SET STATUS = 'OK' " &
            "WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' " &
            "AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim err_UpdateEasyCertPath As Integer = 0

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If

        Return err

    End Function

    ''' <summary>
    ''' Builds the BTU service parameters from the EBICS3_SERVICE row for the transfer's FileFormat.
    ''' When several rows share the format and the server's group name is known, the first row whose
    ''' DISTRIBUTEUR equals that name is used; otherwise row 0 is used. Empty columns leave the
    ''' matching element unset. Each named, non-null transfer parameter is copied with type
    ''' "string".
    ''' </summary>
    Private Function GetServiceBTU(ByVal MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS, ByVal isSignatureJointe As Boolean) As EBICS_H005_ebicsRequest.BTUParamsType


        Dim result As New EBICS_H005_ebicsRequest.BTUParamsType
        Dim strFileFormat As String = MyCLSTeletransmissionEBICS.FileFormat
        ' The group name below is looked up from this HostId in Ebics_Serveur. An empty result
        ' switches off the DISTRIBUTEUR match.
        Dim hostId As String = MyCLSTeletransmissionEBICS.Serveur.HostId

        'Vérif si le serveur est de type HPC
        Dim strNomServeur As String = GetGroupeBancaireFromCodeBic(hostId)

        Dim strSQL As String
        ' FileFormat is quote-escaped by ChaineSql before it is placed in the query.
        strSQL = String.Format("SELECT * FROM EBICS3_SERVICE WHERE Fileformat = '{0}'", ChaineSql(strFileFormat))

        Dim dt As DataTable = BaseDeDonnees.RecupererDonneesBase(strSQL, General.ListeBDD.BPEURO, False, Nothing, -1, Nothing, Nothing)
        ' When no row matches, code 61099 and the format go to GestionExceptionEBICS. The code
        ' below reads dt.Rows(Index) and so needs at least one row.
        If (dt Is Nothing OrElse dt.Rows.Count = 0) Then
            GestionExceptionEBICS(61099, String.Format("Aucun Service EBICS 3.0 trouvé pour le fileformat '{0}'", strFileFormat))
        End If

        Dim Index As Integer = 0

        ' Example: three rows with DISTRIBUTEUR "A", "B" and "B" and a group name "B" select index
        ' 1, while a name matching no row keeps index 0. The comparison uses the untrimmed column
        ' text, whereas the fields read below are trimmed.
        If (dt.Rows.Count > 1 AndAlso Not String.IsNullOrEmpty(strNomServeur)) Then
            For i = 0 To dt.Rows.Count - 1
                Dim valDistributeur As String = TurboDLL.General.TransformeCStr(dt.Rows(i).Item("DISTRIBUTEUR"), False, True)
                If (valDistributeur = strNomServeur) Then
                    Index = i
                    Exit For
                End If
            Next
        End If

        Dim row As DataRow = dt.Rows(Index)

        ' Each column goes through TransformeCStr and then Trim, so spaces around the stored
        ' values never reach the request.
        Dim strDescription As String = TurboDLL.General.TransformeCStr(row.Item("Description"), False, True).Trim
        Dim distributeur As String = TurboDLL.General.TransformeCStr(row.Item("DISTRIBUTEUR"), False, True).Trim
        Dim ordeType As String = TurboDLL.General.TransformeCStr(row.Item("ORDER_TYPE"), False, True).Trim
        Dim ServiceName As String = TurboDLL.General.TransformeCStr(row.Item("SERVICE_NAME"), False, True).Trim
        Dim Scope As String = TurboDLL.General.TransformeCStr(row.Item("Scope"), False, True).Trim
        Dim Service_OPTION As String = TurboDLL.General.TransformeCStr(row.Item("SERVICE_OPTION"), False, True).Trim
        Dim MSG_NAME As String = TurboDLL.General.TransformeCStr(row.Item("MSG_NAME"), False, True).Trim
        Dim msg_version As String = TurboDLL.General.TransformeCStr(row.Item("VERSION"), False, True).Trim
        Dim msg_variant As String = TurboDLL.General.TransformeCStr(row.Item("VARIANT"), False, True).Trim
        Dim msg_format As String = TurboDLL.General.TransformeCStr(row.Item("FORMAT"), False, True).Trim

        'NOM DES COLONNES 
        'DISTRIBUTEUR POINTER PAR USERID
        'ORDER_TYPE (Colonne Type de produit)
        'SERVICE_NAME (Colonne SNAME)
        'Scope (Colonne scope)
        'SERVICE_OPTION (Colonne Service Option)
        'MSG_NAME (Colonne Message_name)
        'VERSION (Colonne Version)
        'VARIANT (Colonne Variant)
        'FORMAT (Colonne Format_name)
        'CONTAINER (rien dans le fichier)

        If (isSignatureJointe) Then
            ' An empty string marks that the signatures came from a .sig file. Nothing leaves the
            ' flag unset when the signature was made during this upload.
            result.SignatureFlag = ""
        Else
            result.SignatureFlag = Nothing
        End If

        'SERVICE_NAME,
        result.Service.ServiceName = ServiceName

        'Mandatory
        'MSG_NAME,
        result.Service.MsgName.Value = MSG_NAME

        'Optional
        'SERVICE_OPTION 
        If Not String.IsNullOrEmpty(Service_OPTION) AndAlso Service_OPTION <> "-" Then
            ' A SERVICE_OPTION of "-" is treated like an empty column and leaves ServiceOption
            ' unset.
            result.Service.ServiceOption = Service_OPTION
        End If

        'Compact_Format,
        'Mandatory
        'SCOPE 
        If Not String.IsNullOrEmpty(Scope) Then
            result.Service.Scope = Scope
        End If

        'Mandatory
        'VERSION
        If Not String.IsNullOrEmpty(msg_version) Then
            result.Service.MsgName.version = msg_version
        End If

        'Mandatory
        'VARIANT
        If Not String.IsNullOrEmpty(msg_variant) Then
            result.Service.MsgName.variant = msg_variant
        End If

        'Mandatory
        'FORMAT
        If Not String.IsNullOrEmpty(msg_format) Then
            result.Service.MsgName.format = msg_format
        End If

        '--------------------------------------------------------
        'STANDARD PARAMS - Parameter
        '--------------------------------------------------------
        Dim lstStandarParams As New List(Of EBICS_H005_ebicsRequest.Parameter)
        ' Entries with an empty Name or a Nothing Value are skipped. When none remain, Parameter
        ' is left unset instead of receiving an empty array.
        If Not MyCLSTeletransmissionEBICS.Parameters Is Nothing Then
            For Each param As Parameter In MyCLSTeletransmissionEBICS.Parameters
                If Not param.Name = "" AndAlso param.Value IsNot Nothing Then
                    Dim standardParams As New EBICS_H005_ebicsRequest.Parameter

                    standardParams.Name = param.Name
                    standardParams.Value = New EBICS_H005_ebicsRequest.ParameterValue()
                    standardParams.Value.Value = param.Value.Value
                    ' Every BTU parameter is typed "string" whatever its value. The BTD builder
                    ' leaves Type unset.
                    standardParams.Value.Type = "string"

                    lstStandarParams.Add(standardParams)
                End If

            Next
        End If

        If lstStandarParams.Count > 0 Then
            result.Parameter = lstStandarParams.ToArray
        End If

        Return result

    End Function

    ''' <summary>
    ''' Uses the same row selection and service fields as GetServiceBTU, plus the CONTAINER column
    ''' and a date range. Parameters named "DATE DE DEBUT" and "DATE DE FIN" become DateRange; the
    ''' other named, non-null parameters are copied as plain parameters without a type. No signature
    ''' flag is set here.
    ''' </summary>
    Private Function GetServiceBTD(ByVal MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As EBICS_H005_ebicsRequest.BTDParamsType


        Dim result As New EBICS_H005_ebicsRequest.BTDParamsType
        Dim strFileFormat As String = MyCLSTeletransmissionEBICS.FileFormat
        Dim hostId As String = MyCLSTeletransmissionEBICS.Serveur.HostId

        'Vérif si le serveur est de type HPC
        Dim strNomServeur As String = GetGroupeBancaireFromCodeBic(hostId)

        Dim strSQL As String
        strSQL = String.Format("SELECT * FROM EBICS3_SERVICE WHERE Fileformat = '{0}'", ChaineSql(strFileFormat))

        Dim dt As DataTable = BaseDeDonnees.RecupererDonneesBase(strSQL, General.ListeBDD.BPEURO, False, Nothing, -1, Nothing, Nothing)
        If (dt Is Nothing OrElse dt.Rows.Count = 0) Then
            GestionExceptionEBICS(61099, String.Format("Aucun Service EBICS 3.0 trouvé pour le fileformat '{0}'", strFileFormat))
        End If

        Dim Index As Integer = 0

        If (dt.Rows.Count > 1 AndAlso Not String.IsNullOrEmpty(strNomServeur)) Then
            For i = 0 To dt.Rows.Count - 1
                Dim valDistributeur As String = TurboDLL.General.TransformeCStr(dt.Rows(i).Item("DISTRIBUTEUR"), False, True)
                If (valDistributeur = strNomServeur) Then
                    Index = i
                    Exit For
                End If
            Next
        End If

        Dim row As DataRow = dt.Rows(Index)

        Dim strDescription As String = TurboDLL.General.TransformeCStr(row.Item("Description"), False, True).Trim
        Dim distributeur As String = TurboDLL.General.TransformeCStr(row.Item("DISTRIBUTEUR"), False, True).Trim
        Dim ordeType As String = TurboDLL.General.TransformeCStr(row.Item("ORDER_TYPE"), False, True).Trim
        Dim ServiceName As String = TurboDLL.General.TransformeCStr(row.Item("SERVICE_NAME"), False, True).Trim
        Dim Scope As String = TurboDLL.General.TransformeCStr(row.Item("Scope"), False, True).Trim
        Dim Service_OPTION As String = TurboDLL.General.TransformeCStr(row.Item("SERVICE_OPTION"), False, True).Trim
        Dim MSG_NAME As String = TurboDLL.General.TransformeCStr(row.Item("MSG_NAME"), False, True).Trim
        Dim msg_version As String = TurboDLL.General.TransformeCStr(row.Item("VERSION"), False, True).Trim
        Dim msg_variant As String = TurboDLL.General.TransformeCStr(row.Item("VARIANT"), False, True).Trim
        Dim msg_format As String = TurboDLL.General.TransformeCStr(row.Item("FORMAT"), False, True).Trim
        ' The CONTAINER column is read only for downloads; GetServiceBTU ignores it.
        Dim msg_container As String = TurboDLL.General.TransformeCStr(row.Item("CONTAINER"), False, True).Trim

        'NOM DES COLONNES 
        'DISTRIBUTEUR POINTER PAR USERID
        'ORDER_TYPE (Colonne Type de produit)
        'SERVICE_NAME (Colonne SNAME)
        'Scope (Colonne scope)
        'SERVICE_OPTION (Colonne Service Option)
        'MSG_NAME (Colonne Message_name)
        'VERSION (Colonne Version)
        'VARIANT (Colonne Variant)
        'FORMAT (Colonne Format_name)
        'CONTAINER (rien dans le fichier)

        'SERVICE_NAME,
        result.Service.ServiceName = ServiceName

        'Mandatory
        'MSG_NAME,
        result.Service.MsgName.Value = MSG_NAME

        'Optional
        'SERVICE_OPTION 
        If Not String.IsNullOrEmpty(Service_OPTION) AndAlso Service_OPTION <> "-" Then
            result.Service.ServiceOption = Service_OPTION
        End If

        'Compact_Format,
        'Mandatory
        'SCOPE 
        If Not String.IsNullOrEmpty(Scope) Then
            result.Service.Scope = Scope
        End If

        'Mandatory
        'VERSION
        If Not String.IsNullOrEmpty(msg_version) Then
            result.Service.MsgName.version = msg_version
        End If

        'Mandatory
        'VARIANT
        If Not String.IsNullOrEmpty(msg_variant) Then
            result.Service.MsgName.variant = msg_variant
        End If

        'Mandatory
        'FORMAT
        If Not String.IsNullOrEmpty(msg_format) Then
            result.Service.MsgName.format = msg_format
        End If

        ' A non-empty CONTAINER value becomes a Container element whose containerType is that
        ' text.
        If Not String.IsNullOrEmpty(msg_container) Then
            result.Service.Container = New EBICS_H005_ebicsRequest.ContainerFlagType
            result.Service.Container.containerType = msg_container
        End If

        Dim myOrderDateRange_MinDate As Date? = Nothing
        Dim myOrderDateRange_MaxDate As Date? = Nothing
        Dim lstStandarParamsTemp As New List(Of Parameter)
        If Not MyCLSTeletransmissionEBICS.Parameters Is Nothing Then
            For Each param As Parameter In MyCLSTeletransmissionEBICS.Parameters
                If Not param.Name = "" AndAlso param.Value IsNot Nothing Then
                    ' CDate converts using the current culture, so the parameter text must parse
                    ' as a date under that culture; an unparsable value throws
                    ' InvalidCastException.
                    If param.Name = "DATE DE DEBUT" Then
                        myOrderDateRange_MinDate = CDate(param.Value.Value)
                    ElseIf param.Name = "DATE DE FIN" Then
                        myOrderDateRange_MaxDate = CDate(param.Value.Value)
                    Else
                        lstStandarParamsTemp.Add(param)
                    End If
                End If
            Next
        End If


        '--------------------------------------------------------
        'STANDARD PARAMS - DateRange
        '--------------------------------------------------------
        If myOrderDateRange_MinDate.HasValue AndAlso myOrderDateRange_MaxDate.HasValue Then
            ' DateRange is sent only when both dates are present. A lone start or end date is
            ' dropped and is not passed on as a plain parameter either. Example: with only "DATE
            ' DE DEBUT" given, neither a DateRange nor a parameter is sent for it.
            result.DateRange = New EBICS_H005_ebicsRequest.DateRangeType
            result.DateRange.Start = myOrderDateRange_MinDate.Value
            result.DateRange.End = myOrderDateRange_MaxDate.Value
        End If

        '--------------------------------------------------------
        'STANDARD PARAMS - Parameter
        '--------------------------------------------------------
        If lstStandarParamsTemp.Count > 0 Then
            ' Only the parameters that are not dates are converted here, in the order they appear
            ' in MyCLSTeletransmissionEBICS.Parameters.
            Dim lstStandarParams As New List(Of EBICS_H005_ebicsRequest.Parameter)

            For Each param As Parameter In lstStandarParamsTemp
                Dim standardParams As New EBICS_H005_ebicsRequest.Parameter

                standardParams.Name = param.Name
                standardParams.Value = New EBICS_H005_ebicsRequest.ParameterValue()
                standardParams.Value.Value = param.Value.Value

                lstStandarParams.Add(standardParams)
            Next

            result.Parameter = lstStandarParams.ToArray
        End If

        Return result

    End Function

    ''' <summary>
    ''' Returns Nom_Ebics_Serveur from the first Ebics_Serveur row with this HostID, or an empty
    ''' string when no row exists. Both service builders use it to choose among rows that share a
    ''' file format.
    ''' </summary>
    Private Function GetGroupeBancaireFromCodeBic(ByVal hostId As String) As String

        Dim strSQL As String = "SELECT Nom_Ebics_Serveur FROM Ebics_Serveur where HostID = '" & ChaineSql(hostId) & "'"

        Dim dt As DataTable = BaseDeDonnees.RecupererDonneesBase(strSQL, General.ListeBDD.BPEURO, True, Nothing, -1, Nothing, Nothing)
        If dt.Rows.Count = 0 Then
            Return String.Empty
        Else
            Return CStr(dt.Rows(0).Item("Nom_Ebics_Serveur"))
        End If

    End Function
#End Region

    ''' <summary>
    ''' Computes the Base64 SHA-256 of a file by reading it in chunks and feeding each chunk to an
    ''' incremental hash. When supprimerCRLF is True, each chunk first goes through
    ''' ClsZALDALIX.Filtrage_char_EBICS. Filtering runs per chunk, so the digest is that of the
    ''' filtered chunks joined in order.
    ''' </summary>
    Public Function Calculer_Hash_Fichier(ByVal Nom_fichier As String, Optional ByVal supprimerCRLF As Boolean = True) As String


        Dim hash As String

        ' The file is opened before the Try, so a missing or locked file raises to the caller
        ' instead of being logged here.
        Using fs As New IO.FileStream(Nom_fichier, IO.FileMode.Open, IO.FileAccess.Read)

            Try
                ' The upper bound 1000000 gives 1,000,001 bytes per read.
                Dim buf(1000000) As Byte

                Dim nbre As Integer = 0

                Dim sha As New Security.Cryptography.SHA256Managed()

                ' loop the file
                Do

                    nbre = fs.Read(buf, 0, buf.Length)

                    If (nbre > 0) Then

                        ' On a short read, the buffer shrinks to exactly nbre bytes so that only
                        ' data actually read is hashed, and later reads use the smaller buffer.
                        ' Example: a 2,500,000-byte file is read as 1,000,001, 1,000,001 and
                        ' 499,998 bytes, then a read of 0 ends the loop.
                        If (nbre < buf.Length) Then ReDim Preserve buf(nbre - 1)

                        Dim tmpHasController_Sav As Byte() = Nothing

                        If supprimerCRLF Then
                            ' The filter receives the whole buffer, which after the resize above
                            ' holds exactly the bytes just read.
                            tmpHasController_Sav = ClsZALDALIX.Filtrage_char_EBICS(buf)
                        Else
                            tmpHasController_Sav = buf
                        End If

                        ' When an output buffer is given, TransformBlock copies the input into it,
                        ' so the buffer must be at least as long as the input. The copy is not
                        ' used afterwards.
                        Dim tmpHasController(0 To tmpHasController_Sav.Length - 1) As Byte

                        sha.TransformBlock(tmpHasController_Sav, 0, tmpHasController_Sav.Length, tmpHasController, 0)

                        'Desalloequeation de memoire

                        tmpHasController_Sav = Nothing

                        System.GC.Collect()

                    End If

                Loop While Not nbre = 0
                ' TransformFinalBlock with a count of zero completes the hash without adding data.
                ' sha.Hash can only be read after that call, and its 32 bytes become 44 Base64
                ' characters.
                sha.TransformFinalBlock(buf, 0, 0)

                Dim bytes As Byte() = sha.Hash

                hash = Convert.ToBase64String(bytes)

            Catch ex As Exception
                Dim strErrLog As String = "Problème lors du calcul du hash du fichier : " & vbCrLf & ex.Message
                GestionLogs.Ecrit_Log_Exception(strErrLog)
            End Try
        End Using

        Return hash

    End Function
    ''' <summary>
    ''' Sends the upload's segments in order, with segment n carrying TabSegments(n - 1). It starts
    ''' at 1 because BTU_INI sent only signature data. On a failed response, code 61101 resumes at
    ''' the segment number read from the bank's response, 90000 resends the same segment, and any
    ''' other code ends the loop. Returns 0 when every segment is accepted; otherwise it returns the
    ''' last response code.
    ''' </summary>
    Public Function BTU_TRANSFER(ByRef MyClsTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim reponse As Integer = 0
        Dim nbReinit As Integer = 0
        ' The bound is copied once, so unlike the download loops it does not move while segments
        ' are sent. A count of 0 sends nothing and returns 0.
        Dim tempsegment As Integer = MyClsTeletransmissionEBICS.NumSegmentsTotal
        Dim CurrentSegment As Integer = 1

        Do While CurrentSegment <= tempsegment
            Dim StrMsg As String = TurboDLL.General.Traduire("Envoi du segment") & " " & CurrentSegment & "/" & MyClsTeletransmissionEBICS.NumSegmentsTotal
            MyNotification(0, 10002, 0, StrMsg)
            'Creation de la ebics_request finale
            Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

            strebicsRequest.Version = "H005"
            strebicsRequest.Revision = "1"

            'creation du body
            With strebicsRequest.body

                'creation du dataTransfer
                .DataTransfer = New EBICS_H005_ebicsRequest.DataTransferRequestType

                'creation du OrderData
                .DataTransfer.OrderData = New EBICS_H005_ebicsRequest.DataTransferRequestTypeOrderData()

                ' Segment n is read from index n - 1, so TabSegments(0) goes out as segment 1.
                .DataTransfer.OrderData.Value = MyClsTeletransmissionEBICS.TabSegments(CurrentSegment - 1)
            End With

            'creation du header
            With strebicsRequest.header

                .authenticate = True

                'creation du mutable
                .mutable.SegmentNumber = New EBICS_H005_ebicsRequest.MutableHeaderTypeSegmentNumber()
                ' With 3 segments, requests 1 and 2 carry lastSegment False and request 3 carries
                ' True.
                .mutable.SegmentNumber.lastSegment = IIf(CurrentSegment = MyClsTeletransmissionEBICS.NumSegmentsTotal, True, False)
                .mutable.SegmentNumber.Value = CurrentSegment
                .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Transfer


                .static.Product = Nothing
                .static.HostID = MyClsTeletransmissionEBICS.Serveur.HostId
                .static.TransactionID = ByteArrayToHexString(MyClsTeletransmissionEBICS.TransactionID)

            End With

            ' A fresh authentication signature is made for each segment, since the body and
            ' mutable header change every time.
            strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyClsTeletransmissionEBICS)

            'Serialize
            Dim UnsignedDataSerialized As String = ""
            UnsignedDataSerialized = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
            Dim xsdSchemas As New Dictionary(Of String, String)()

            Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

            xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
            xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")
            Dim strResponse As String = ""

            reponse = Verificate_And_Send(UnsignedDataSerialized, MyClsTeletransmissionEBICS, strResponse, xsdSchemas)
            If reponse <> 0 Then
                GestionExceptionEBICS(reponse, strResponse)
            End If

            xsdSchemas.Clear()
            xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
            xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

            reponse = isValidResponse(strResponse, MyClsTeletransmissionEBICS, strebicsRequest, xsdSchemas)

            If reponse <> 0 Then
                ' Retries are counted across the whole upload, not per segment. The loop stops
                ' once nbReinit already exceeds MAX_RETRY_CLIENT: with a limit of 2, the first
                ' three failures are retried and the fourth ends the upload with its code.
                If nbReinit > MAX_RETRY_CLIENT Then
                    Exit Do
                End If
                nbReinit += 1
                ' For code 61101, Get_Segment_Number reads the segment number from the mutable
                ' header of the bank's response, and sending resumes at that segment.
                If reponse = 61101 Then
                    ' The segment named in the response is sent next, whether it lies before or
                    ' after the current one.
                    CurrentSegment = Get_Segment_Number(strResponse)
                ElseIf reponse = 90000 Then

                Else
                    Exit Do
                End If
            Else
                ' The counter advances only on an accepted segment.
                CurrentSegment += 1
            End If

        Loop

        Return reponse

    End Function

    ''' <summary>
    ''' Writes two lowercase hex digits per byte and uppercases the whole result; for example,
    ''' {&amp;H0A, &amp;HFF} gives "0AFF". The StringBuilder's capacity is preset to twice the byte
    ''' count, which is the exact output length.
    ''' </summary>
    Private Function ByteArrayToHexString(ByVal ba As Byte()) As String

        Dim hex As New System.Text.StringBuilder(ba.Length * 2)
        For Each b As Byte In ba

            hex.AppendFormat("{0:x2}", b)
        Next

        Return hex.ToString().ToUpper()

    End Function

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a SQL string literal; for example,
    ''' l'agence becomes l''agence. Nothing is returned as Nothing.
    ''' </summary>
    Private Function ChaineSql(ByVal valeur As String) As String
        If valeur Is Nothing Then Return Nothing
        Return valeur.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Deserializes the response XML into ebicsResponse and converts its mutable SegmentNumber to
    ''' an Int32. BTU_TRANSFER uses the result to resume after code 61101. The ByRef argument is
    ''' left unchanged.
    ''' </summary>
    Public Function Get_Segment_Number(ByRef StrResponseXML As String) As Integer

        Dim mystrResponseXML As New ebicsResponse
        mystrResponseXML = DirectCast(Classes_Teletransmission_EBICS.DeserializeXMLToObject(StrResponseXML, GetType(ebicsResponse)), ebicsResponse)

        Return Convert.ToInt32(mystrResponseXML.header.mutable.SegmentNumber.Value)

    End Function
    ''' <summary>
    ''' Fetches the bank's public keys with an HPB key-management request and decides whether to
    ''' store them. The encrypted order data in the response goes through Extraction_Order_Data, is
    ''' checked against ebics.xsd and is analysed by CLSEBICSBank. The keys are saved at once when
    ''' isRenouvellementHPBAutomatiqueAutorise accepts the bank's certificates, and otherwise only
    ''' after the user confirms a summary dialog. A refusal passes code 99999 to
    ''' GestionExceptionEBICS.
    ''' </summary>
    Public Function HPB(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim err As Integer = 0
        'Creation de la ebics_request finale
        Dim myhpbReceiptRequest = New EBICS_H005_keymgmt_request.ebicsNoPubKeyDigestsRequest


        With myhpbReceiptRequest
            .Version = "H005"
            .Revision = "1"
            'creation du header
            With myhpbReceiptRequest.header

                .authenticate = True

                'creation du static
                With myhpbReceiptRequest.header.static
                    'creation de l'adresse
                    .HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
                    .PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                    .UserID = MyCLSTeletransmissionEBICS.Client.UserId

                    .Timestamp = DateTime.Now.ToString("o")

                    .Nonce = GblClsZALDALIX.Generate_Nonce(32)

                    'creation du product
                    .Product.InstituteID = "EXEMPLE EDITEUR"
                    .Product.Language = "FR"
                    .Product.Value = "SUITE ENTREPRISE"

                    'creation de l'ordreDetails
                    With .OrderDetails
                        ' Key-management types take the admin order type as a plain string,
                        ' whereas transaction requests use an AdminOrderType object.
                        .AdminOrderType = "HPB"
                    End With

                    'creation de security medium
                    .SecurityMedium = "0000"

                End With

                'creation du mutable
                .mutable = New EBICS_H005_keymgmt_request.EmptyMutableHeaderType

            End With

            'creation du body
            .body = New EBICS_H005_keymgmt_request.ebicsNoPubKeyDigestsRequestBody

            ' Key-management requests are signed with H005_Generate_AuthSignature, the variant
            ' that takes the type of the request being signed. Transaction requests use the
            ' ebicsRequest-specific variant.
            .AuthSignature = H005_Generate_AuthSignature(myhpbReceiptRequest, GetType(EBICS_H005_keymgmt_request.ebicsNoPubKeyDigestsRequest), MyCLSTeletransmissionEBICS)

        End With

        Dim UnsignedDataSerialized As String = ""
        UnsignedDataSerialized = SerializeObjectToXML(myhpbReceiptRequest, GetType(EBICS_H005_keymgmt_request.ebicsNoPubKeyDigestsRequest))

        Dim xsdSchemas As New Dictionary(Of String, String)()

        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        ' Key-management exchanges are validated against the keymgmt request and response schemas
        ' instead of ebics_request and ebics_response.
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_keymgmt_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")
        Dim strResponse As String = ""

        err = Verificate_And_Send(UnsignedDataSerialized, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_keymgmt_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, myhpbReceiptRequest, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If

        Dim myStrMsgReceiptInitialisation As New EBICS_H005_keymgmt_response.ebicsKeyManagementResponse


        ' The validated response is deserialized as an ebicsKeyManagementResponse, which is the
        ' source of the transaction key and order data read next.
        myStrMsgReceiptInitialisation = DirectCast(Classes_Teletransmission_EBICS.DeserializeXMLToObject(strResponse, GetType(EBICS_H005_keymgmt_response.ebicsKeyManagementResponse)), EBICS_H005_keymgmt_response.ebicsKeyManagementResponse)

        'Encrypted Transaction key
        MyCLSTeletransmissionEBICS.TransactionKey = myStrMsgReceiptInitialisation.body.DataTransfer.DataEncryptionInfo.TransactionKey

        'Vu que c'est un HPB
        MyCLSTeletransmissionEBICS.TabSegments.Add(ToBase64(myStrMsgReceiptInitialisation.body.DataTransfer.OrderData.Value))

        ' Extraction_Order_Data reads the segment and the TransactionKey just stored on the shared
        ' object, so both assignments above must come first. The bytes it returns are read as
        ' UTF-8 XML.
        Dim strMyClsHpbResponseOrderData As String = Text.Encoding.UTF8.GetString(Extraction_Order_Data(MyCLSTeletransmissionEBICS))

        ' CLSEBICSBank is built from the server's HostId and URL together with the HPB XML. Its
        ' X509Encr and X509Auth members supply the certificates checked below.
        Dim theOrderResponseAnalyzer As New CLSEBICSBank(MyCLSTeletransmissionEBICS.Serveur.HostId, MyCLSTeletransmissionEBICS.Serveur.URL, strMyClsHpbResponseOrderData, True)

        ' isValidXML fills MyCLSTeletransmissionEBICS.Liste_Erreurs, which is then passed along
        ' with any non-zero code.
        err = isValidXML(strMyClsHpbResponseOrderData, MyCLSTeletransmissionEBICS.Liste_Erreurs, "ebics.xsd", Nothing)
        If err <> 0 Then
            GestionExceptionEBICS(err, MyCLSTeletransmissionEBICS.Liste_Erreurs)
        End If

        ' When automatic renewal is allowed, the keys are stored without showing the dialog.
        If isRenouvellementHPBAutomatiqueAutorise(theOrderResponseAnalyzer.X509Encr.X509Certificate, theOrderResponseAnalyzer.X509Auth.Obj_X509Certificate, MyCLSTeletransmissionEBICS.Serveur.URL, MyCLSTeletransmissionEBICS.Serveur.HostId) Then
            UpdateServeurEBICS(strMyClsHpbResponseOrderData, MyCLSTeletransmissionEBICS)
        Else
            ' The modal dialog shows the received HPB data, and only DialogResult.OK stores the
            ' keys.
            Dim willShowSummaryDialog As New ClsModalForm(ClsModalForm.Type_Form.TypeFormHPBValidation, MyCLSTeletransmissionEBICS, strMyClsHpbResponseOrderData, General.FrmDialogCommunication)

            Dim HpbDiagRes As DialogResult = willShowSummaryDialog.ShowDialog()

            If HpbDiagRes = DialogResult.OK Then
                UpdateServeurEBICS(strMyClsHpbResponseOrderData, MyCLSTeletransmissionEBICS)
            Else

                DevExpress.XtraEditors.XtraMessageBox.Show(TurboDLL.General.Traduire("Les certificats serveurs n'ont pas été validés, la télétransmission sur ce serveur ne peut continuer"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)

                ' After the message box, code 99999 goes to GestionExceptionEBICS. Neither
                ' UpdateServeurEBICS nor the status update below is reached through this branch's
                ' own code.
                Classes_Teletransmission_EBICS.GestionExceptionEBICS(99999, TurboDLL.General.Traduire("Certificats serveurs non validés"))
            End If
        End If

        Dim strSQL As String

        strSQL = "UPDATE SERV_EBICS_PROFIL SET STATUS = 'OK' " & _
            "WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' " & _
            "AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim err_UpdateEasyCertPath As Integer = 0

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If

        Return err
    End Function
    ''' <summary>
    ''' Saves the HPB XML as Base64 in the SERV_EBICS row with this HostId and URL, using the same
    ''' database routing as the profile updates. It then writes the plain XML to a HostId.HPB file
    ''' in the log folder under the executable's directory.
    ''' </summary>
    Private Sub UpdateServeurEBICS(ByVal mystrHPBOrderDataXML As String, ByVal MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS)
        'Insertion du HPB dans la base
        'Enregistrement du HPB en base(IMPORTANT!)

        Dim strSQL As String

        ' Base64 encoding keeps any quotes in the XML out of the SQL literal, so ChaineSql is
        ' needed only for HostId and URL.
        strSQL = "UPDATE SERV_EBICS SET HPB = '" & ToBase64(mystrHPBOrderDataXML) & "' " & _
        "WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "';"

        Dim err_UpdateServHPB As Integer = 0

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateServHPB = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateServHPB = General.ExecuterRequete(strSQL, "")
        End If


        Dim cheminFichier As String = System.Windows.Forms.Application.StartupPath & "\log\" & MyCLSTeletransmissionEBICS.Serveur.HostId & ".HPB"
        ' WriteAllText replaces an existing file, and it throws if the log folder does not exist.
        IO.File.WriteAllText(cheminFichier, mystrHPBOrderDataXML)

    End Sub

    ''' <summary>
    ''' Decides whether the bank's encryption and authentication certificates may be accepted
    ''' without asking the user. Whitelisted certificates pass at once. Otherwise an HEV request
    ''' fetches the server's TLS certificate, and every later check must pass. Neither certificate
    ''' may be self-signed, and both must pass Verify. Their chain tops must differ from the TLS
    ''' chain's, and each certificate's CN must appear in the server URL. Any exception is logged
    ''' and yields False.
    ''' </summary>
    Private Function isRenouvellementHPBAutomatiqueAutorise(ByRef _certEncr() As Byte, ByRef _certAuth() As Byte, ByVal strURL As String, ByVal HostID As String) As Boolean

        'Renouvellement autrorisé :
        'Vérif si le certificat de serveur de chiffremen tet d'authenticité sont présent dans les certificats autorisés
        If isPresentDansWhiteListe(_certEncr) AndAlso isPresentDansWhiteListe(_certAuth) Then
            Return True
        End If


        Try

            Dim hevRequest As New ebicsHEVRequest
            hevRequest.HostID = HostID


            ' The HEV request is serialized with the H000 serializer.
            Dim strHevRequest As String = SerializeObjectToXMLH000(hevRequest, GetType(ebicsHEVRequest))

            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(strURL)
            request.ContentType = "text/xml"
            request.Method = "POST"
            request.ContentLength = strHevRequest.Length

            Using sw As New IO.StreamWriter(request.GetRequestStream())
                sw.Write(strHevRequest)
            End Using

            ' The response body is closed unread; the request is made only so that the TLS
            ' handshake fills ServicePoint.Certificate.
            request.GetResponse().Close()

            ' Without a server certificate, for example over plain HTTP, automatic renewal is
            ' refused.
            If request.ServicePoint.Certificate Is Nothing Then
                Return False
            End If

            ' The TLS certificate is converted to X509Certificate2 so that a chain can be built
            ' from it like the two bank certificates.
            Dim cert_TLS As New Security.Cryptography.X509Certificates.X509Certificate2(request.ServicePoint.Certificate)

            Dim cert_Encr As New Security.Cryptography.X509Certificates.X509Certificate2(_certEncr)
            Dim cert_Auth As New Security.Cryptography.X509Certificates.X509Certificate2(_certAuth)


            'on vérifie que la banque n'a pas envoyé un certificat autosigné
            If (cert_Encr.Issuer.Equals(cert_Encr.Subject) OrElse cert_Auth.Issuer.Equals(cert_Auth.Subject)) Then
                Return False
            End If

            'on vérifie que le certificat n'est pas expiré
            If Not cert_Encr.Verify() OrElse Not cert_Auth.Verify() Then
                Return False
            End If


            'creation de chaine de certificats pour verifier la CA source
            Dim chain_TLS As New Security.Cryptography.X509Certificates.X509Chain
            Dim chain_Encr As New Security.Cryptography.X509Certificates.X509Chain
            Dim chain_Auth As New Security.Cryptography.X509Certificates.X509Chain

            ' Only the chain elements are read after Build. The last element is the topmost
            ' certificate the chain reached, and its Issuer is compared below.
            chain_TLS.Build(cert_TLS)
            chain_Encr.Build(cert_Encr)
            chain_Auth.Build(cert_Auth)

            ' X509Certificate2.Verify, used above, runs basic chain validation, which includes
            ' validity dates and revocation. Here only the issuer names at the top of each chain
            ' are taken.
            Dim emetteur_certE As String = chain_Encr.ChainElements(chain_Encr.ChainElements.Count - 1).Certificate.Issuer
            Dim emetteur_certA As String = chain_Auth.ChainElements(chain_Auth.ChainElements.Count - 1).Certificate.Issuer
            Dim emetteur_certTLS As String = chain_TLS.ChainElements(chain_TLS.ChainElements.Count - 1).Certificate.Issuer

            'Chaque certificat doit etre emis par une source differente si la source du certificat TLS est identique a l'un des deux (ou aux 2) certificats d'encryption/authentification, on n'autorise pas le renouvellement
            If emetteur_certTLS.Equals(emetteur_certA) OrElse emetteur_certTLS.Equals(emetteur_certE) Then
                Return False
            End If

            'Renouvellement autorisé
            'On verifie que l'url du serveur contient l'URL web du certificat

            Dim emetteurWebAdr_certEncr As String = cert_Encr.Subject.Split(","c)(0).Replace("CN=", "").Replace("*", "")
            ' Takes the text before the first comma of Subject, then removes "CN=" and every "*";
            ' for example, a Subject of "CN=*.abc, O=X" gives ".abc", which the URL must contain.
            ' This relies on CN being the first component of Subject.
            Dim emetteurWebAdr_certAuth As String = cert_Auth.Subject.Split(","c)(0).Replace("CN=", "").Replace("*", "")

            If Not strURL.Contains(emetteurWebAdr_certEncr) OrElse Not strURL.Contains(emetteurWebAdr_certAuth) Then
                Return False
            End If

            Return True

        Catch ex As Exception
            ' The same error text goes both to Ecrit_Log and to GestionLogs.Ecrit_Log_Exception,
            ' and the False result sends HPB to the user dialog.
            Dim strErr As String = "Erreur lors du renouvellement automatique: " & ex.Message

            Ecrit_Log(strErr)

            Dim strErrLog As String = "Erreur lors du renouvellement automatique : " & ex.Message
            GestionLogs.Ecrit_Log_Exception(strErrLog)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' String overload: it Base64-decodes both certificates and delegates to the byte-array
    ''' version. Invalid Base64 throws FormatException here, outside that version's Try.
    ''' </summary>
    Private Function isRenouvellementHPBAutomatiqueAutorise(ByVal _certEncr As String, ByVal _certAuth As String, ByVal strURL As String, ByVal HostID As String) As Boolean

        Dim certEncr() As Byte = Convert.FromBase64String(_certEncr)
        Dim certAuth() As Byte = Convert.FromBase64String(_certAuth)

        Dim result As Boolean = isRenouvellementHPBAutomatiqueAutorise(certEncr, certAuth, strURL, HostID)

        Return result

    End Function
    ''' <summary>
    ''' Suspends the user's access with an SPR request whose signature covers a single space
    ''' character, then marks the profile as revoked. The signature, its order-data encryption and
    ''' the DataDigest all use the UTF-8 bytes of " ", so these three must keep using the same
    ''' input.
    ''' </summary>
    Public Function SPR(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim err As Integer = 0

        'Creation de la ebics_request finale
        Dim strebicsRequest As New EBICS_H005_ebicsRequest.ebicsRequest

        strebicsRequest.Version = "H005"
        strebicsRequest.Revision = "1"

        'Ajout d echamps signatures ne contenant pas le ebicsreques
        Dim mySignDataSpr As Byte() = Generate_Signature(Text.Encoding.UTF8.GetBytes(" "), MyCLSTeletransmissionEBICS)

        'creation du body
        With strebicsRequest.body

            'creation du dataTransfer
            .DataTransfer = New EBICS_H005_ebicsRequest.DataTransferRequestType

            'creation du DataEncryptionInfo
            .DataTransfer.DataEncryptionInfo = New EBICS_H005_ebicsRequest.DataTransferRequestTypeDataEncryptionInfo
            .DataTransfer.DataEncryptionInfo.authenticate = True

            With .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest
                .Version = MyCLSTeletransmissionEBICS.Client.AlgoEncryption
                .Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
                .Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyCLSTeletransmissionEBICS, "Encr")
            End With

            'creation de l'usersignature data
            Dim theOrderSignatureData As New EBICS_H005_ebicsRequest.OrderSignatureDataType
            Dim theUsSignDtaSigBook As New EBICS_H005_ebicsRequest.UserSignatureDataSigBookType
            Dim lstSigs As New List(Of EBICS_H005_ebicsRequest.OrderSignatureDataType)

            ' The signature computed before the body was built is the one placed in the signature
            ' book.
            theOrderSignatureData.SignatureValue = mySignDataSpr

            theOrderSignatureData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            theOrderSignatureData.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            theOrderSignatureData.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature
            lstSigs.Add(theOrderSignatureData)

            theUsSignDtaSigBook.OrderSignatureData = lstSigs.ToArray
            Dim strMySignUsrDoc As String = SerializeObjectToXML(theUsSignDtaSigBook, GetType(EBICS_H005_ebicsRequest.UserSignatureDataSigBookType))

            Dim ebics_order_data As ClsEBICSOrderData
            ebics_order_data = Generate_OrderData(Text.Encoding.UTF8.GetBytes(strMySignUsrDoc), MyCLSTeletransmissionEBICS)

            .DataTransfer.DataEncryptionInfo.TransactionKey = ebics_order_data.TransactionKey

            'creation du signaturedata
            .DataTransfer.SignatureData = New EBICS_H005_ebicsRequest.DataTransferRequestTypeSignatureData
            .DataTransfer.SignatureData.Value = ebics_order_data.TabSegments(0)

            'creation du dataDigest
            .DataTransfer.DataDigest = New EBICS_H005_ebicsRequest.DataDigestType()
            .DataTransfer.DataDigest.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature
            ' DataDigest is the Base64 SHA-256 of the single byte 0x20, the same input that was
            ' signed.
            .DataTransfer.DataDigest.Value = ToBase64(CalculHashSHA256(Text.Encoding.UTF8.GetBytes(" ")))

        End With

        'creation du header
        With strebicsRequest.header

            .authenticate = True

            'creation du mutable

            .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing

            'creation du static
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = DateTime.Now.ToString("o")

            'creation du product
            .static.Product = New EBICS_H005_ebicsRequest.StaticHeaderTypeProduct
            .static.Product.InstituteID = "EXEMPLE EDITEUR"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"


            .static.OrderDetails = New EBICS_H005_ebicsRequest.StaticHeaderOrderDetailsType

            .static.OrderDetails.AdminOrderType.Value = "SPR"
            .static.OrderDetails.StandardOrderParams = New EBICS_H005_ebicsRequest.StandardOrderParamsType

            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId

            'Remplir avec H005_Generate_BankPubKeyDigest
            .static.BankPubKeyDigests = H005_Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)

            'creation de security medium
            .static.SecurityMedium = "0000"
            .static.NumSegments = "1"

        End With

        strebicsRequest.AuthSignature = H005_Generate_AuthSignature_ebicsRequest(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest), MyCLSTeletransmissionEBICS)

        'Serialize
        Dim UnsignedDataSerialized As String = ""
        UnsignedDataSerialized = SerializeObjectToXML(strebicsRequest, GetType(EBICS_H005_ebicsRequest.ebicsRequest))
        Dim strResponse As String = ""

        Dim xsdSchemas As New Dictionary(Of String, String)()
        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = Verificate_And_Send(UnsignedDataSerialized, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, strebicsRequest, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If

        Dim strSQL As String

        ' After acceptance, INI, HIA and STATUS become 'REVOKED', the password is blanked and all
        ' three stored certificates are set to NULL. In this method the update always goes through
        ' General.ExecuterRequete.
        strSQL = "UPDATE SERV_EBICS_PROFIL SET INI = 'REVOKED', STATUS = 'REVOKED', MOT_DE_PASSE = '', CERT_AUTH_X509 = NULL, CERT_ENCR_X509 = NULL, CERT_SIGN_X509 = NULL, HIA = 'REVOKED' WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim err_RevokeCert As Integer = 0

        err_RevokeCert = General.ExecuterRequete(strSQL, "")

        Return err
    End Function

    ''' <summary>
    ''' Sends the client's signature certificate to the bank in an unsigned INI key-management
    ''' request. When the signing configuration mentions PKCS11, a test signature is made first, and
    ''' any failure there ends the program after a modal message. The certificate and its hash are
    ''' saved in the profile before sending, and INI becomes 'OK' after acceptance. The function is
    ''' declared As String, so the Integer code is returned as text.
    ''' </summary>
    Public Function INI(ByVal MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As String

        Dim err As Integer = 0

        ' InStr returns a 1-based position, which converts to True whenever it is non-zero. Any
        ' occurrence of "PKCS11" in Config_Cert_Sign therefore triggers the test.
        If InStr(MyCLSTeletransmissionEBICS.Operation.ClsEBICS.Config_Cert_Sign, "PKCS11") Then

            MyNotification(0, 10002, 0, "Vérification de la compatibilité du support")

            Dim mySignData As Byte() = Nothing

            Try
                ' A test signature over a single space checks that the hardware support can sign
                ' before anything is registered with the bank.
                mySignData = Generate_Signature(Text.Encoding.UTF8.GetBytes(" "), MyCLSTeletransmissionEBICS)

                If mySignData Is Nothing Then
                    ' A Nothing signature with an empty Liste_Erreurs on the global object is
                    ' reported as an incompatible support. A non-empty Liste_Erreurs is shown to
                    ' the user instead.
                    If Global_CLSTeletransmissionEBICS IsNot Nothing AndAlso Global_CLSTeletransmissionEBICS.Liste_Erreurs = "" Then
                        Dim msgbox As New ClsModalMsgBox("certificat matériel incompatible", "Le certificat matériel est incompatible avec le protocole de signature EBICS (A005)." & vbCrLf & "L'initialisation des certificats est annulée.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        General.FrmDialogCommunication.ShowModalMsgBoxDialog(msgbox)
                        ' Polls every 100 ms until the dialog form clears gBlnAttenteForm, so the
                        ' user sees the message before FermetureProgramme(0) closes the
                        ' application.
                        While General.FrmDialogCommunication.gBlnAttenteForm
                            System.Threading.Thread.Sleep(100)
                        End While

                        Ecrit_Log_DEBUG("Generate_Signature a généré une erreur - possibilité support hardware incompatible")

                        General.FermetureProgramme(0)
                    Else
                        Dim msgbox As New ClsModalMsgBox("Test du certificat matériel", "L'erreur suivante est intervenue : " & vbCrLf & Global_CLSTeletransmissionEBICS.Liste_Erreurs & vbCrLf & "L'initialisation des certificats est annulée.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        General.FrmDialogCommunication.ShowModalMsgBoxDialog(msgbox)
                        While General.FrmDialogCommunication.gBlnAttenteForm
                            System.Threading.Thread.Sleep(100)
                        End While

                        Ecrit_Log_DEBUG("Vérification du support hardware - possibilité Support hardware incompatible " & Global_CLSTeletransmissionEBICS.Liste_Erreurs)

                        General.FermetureProgramme(0)
                    End If
                End If

            Catch ex As Exception
                ' An exception from the test takes the same path: a modal message, a wait, a debug
                ' log entry and then program shutdown.
                Dim msgbox As New ClsModalMsgBox("Test du certificat matériel", "Une erreur est intervenue lors de la vérification du certificat matériel." & vbCrLf & "L'initialisation des certificats est annulée.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                General.FrmDialogCommunication.ShowModalMsgBoxDialog(msgbox)
                While General.FrmDialogCommunication.gBlnAttenteForm
                    System.Threading.Thread.Sleep(100)
                End While
                Ecrit_Log_DEBUG(ex.Message)

                General.FermetureProgramme(0)
            End Try

        End If

        Dim strSQL As String

        ' The signature certificate and its hash are written to the profile before the INI request
        ' is sent.
        strSQL = "UPDATE SERV_EBICS_PROFIL SET CERT_SIGN_X509 = '" & ToBase64(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate) & "', CERT_SIGN_HASH = '" & Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate) & "' WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim err_UpdateEasyCertPath As Integer = 0

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If


        'creation de la requete

        Dim mystrINIorderData As New EBICS_H005_keymgmt_request.ebicsUnsecuredRequest

        With mystrINIorderData
            .Version = "H005"
            .Revision = "1"

            'creation du header
            With .header

                .authenticate = True

                With .static
                    .HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
                    .PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                    .UserID = MyCLSTeletransmissionEBICS.Client.UserId

                    'creation de l'ordreDetails
                    .OrderDetails.AdminOrderType = "INI"

                    'creation du product
                    .Product.InstituteID = "EXEMPLE EDITEUR"
                    .Product.Language = "FR"
                    .Product.Value = "SUITE ENTREPRISE"

                    'creation de security medium
                    .SecurityMedium = "0000"

                End With

                'creation du mutable
                .mutable = New EBICS_H005_keymgmt_request.EmptyMutableHeaderType

            End With


            'creation du body
            With .body
                Dim Xml As String

                ' Built from EBICS_H005 types, not from the keymgmt request namespace that HIA
                ' uses.
                Dim SignaturePubKeyOrderData As New EBICS_H005.SignaturePubKeyOrderDataType

                Dim lstX509Data As New List(Of Byte())
                lstX509Data.Add(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate)
                Dim myCollectionItem As New List(Of EBICS_H005.ItemsChoiceType)

                ' ItemsElementName and Items are parallel arrays, where entry i of the names tells
                ' which element holds Items(i). Both therefore get exactly one entry, for the X509
                ' certificate.
                myCollectionItem.Add(EBICS_H005.ItemsChoiceType.X509Certificate)
                SignaturePubKeyOrderData.SignaturePubKeyInfo.X509Data.ItemsElementName = myCollectionItem.ToArray
                SignaturePubKeyOrderData.SignaturePubKeyInfo.X509Data.Items = lstX509Data.ToArray

                'Néanmoins il y a a presence obligatoire de la signature
                SignaturePubKeyOrderData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                SignaturePubKeyOrderData.UserID = MyCLSTeletransmissionEBICS.Client.UserId
                SignaturePubKeyOrderData.SignaturePubKeyInfo.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature

                Xml = SerializeObjectToXML(SignaturePubKeyOrderData, GetType(EBICS_H005.SignaturePubKeyOrderDataType))
                ' Generate_UnsecuredOrderData turns the serialized order XML into the OrderData
                ' value of the unsigned request body.
                .DataTransfer.OrderData.Value = Generate_UnsecuredOrderData(Xml)

            End With

        End With


        'Serialize
        Dim UnsignedDataSerialized As String = ""
        ' Serialized without an AuthSignature: INI and HIA are the requests in this module that
        ' are sent unsigned.
        UnsignedDataSerialized = SerializeObjectToXML(mystrINIorderData, GetType(EBICS_H005_keymgmt_request.ebicsUnsecuredRequest))
        MyNotification(0, 10002, 0, TurboDLL.General.Traduire("Connexion au serveur bancaire"))
        Dim strResponse As String = ""

        Dim xsdSchemas As New Dictionary(Of String, String)()
        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_keymgmt_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = Verificate_And_Send(UnsignedDataSerialized, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)

        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_keymgmt_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, mystrINIorderData, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If


        ' INI is marked OK only once isValidResponse has returned.
        strSQL = "UPDATE SERV_EBICS_PROFIL SET INI = 'OK' WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"
        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If


        ' The initialisation letter lists the signature algorithm, date, server URL, identifiers,
        ' the certificate between PEM BEGIN and END lines, and its control hash, and it ends with
        ' an empty Signature field.
        Dim ResultINI As String = "LETTRE D'INITIALISATION  " & MyCLSTeletransmissionEBICS.Client.AlgoSignature & vbCrLf & vbCrLf & vbCrLf & _
                                    "Date : " & Now & vbCrLf & _
                                    "Banque : " & MyCLSTeletransmissionEBICS.Serveur.URL & vbCrLf & _
                                    "PartnerId : " & MyCLSTeletransmissionEBICS.Client.PartnerId & vbCrLf & _
                                    "UserId : " & MyCLSTeletransmissionEBICS.Client.UserId & vbCrLf & _
                                    "HOST ID : " & MyCLSTeletransmissionEBICS.Serveur.HostId & vbCrLf & vbCrLf & vbCrLf & vbCrLf & _
                                    "Certificat : " & vbCrLf & _
                                    "-----BEGIN CERTIFICATE-----" & vbCrLf & ToBase64(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate) & vbCrLf & "-----END CERTIFICATE-----" & vbCrLf & vbCrLf & vbCrLf & _
                                    "Hash de controle : " & vbCrLf & vbCrLf & Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.Client.X509Sign.X509Certificate) & vbCrLf & vbCrLf & "Signature : "


        ' The Integer code is returned through the String return type, so success comes back as
        ' "0".
        Return err

    End Function

    ''' <summary>
    ''' Registers the authentication and encryption certificates with an unsigned HIA request. Both
    ''' certificates and their hashes are first written to the profile from
    ''' Global_CLSTeletransmissionEBICS, while the request reads them from
    ''' MyCLSTeletransmissionEBICS. After acceptance, HIA becomes 'OK'.
    ''' </summary>
    Public Function HIA(ByVal MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim err As Integer = 0

        Dim strSQL As String


        ' The profile row is chosen by MyCLSTeletransmissionEBICS's identifiers, but the
        ' certificate values come from Global_CLSTeletransmissionEBICS.
        strSQL = "UPDATE SERV_EBICS_PROFIL SET CERT_AUTH_X509 = '" & ToBase64(Global_CLSTeletransmissionEBICS.Client.X509Auth.X509Certificate) & "', CERT_ENCR_X509 = '" & ToBase64(Global_CLSTeletransmissionEBICS.Client.X509Encr.X509Certificate) & "', CERT_AUTH_HASH = '" & Generate_Hash_For_X509_Certificate(Global_CLSTeletransmissionEBICS.Client.X509Auth.X509Certificate) & "', CERT_ENCR_HASH = '" & Generate_Hash_For_X509_Certificate(Global_CLSTeletransmissionEBICS.Client.X509Encr.X509Certificate) & "' WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim err_UpdateEasyCertPath As Integer = 0
        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If


        'creation de la requete

        Dim mystrHIAorderData As New EBICS_H005_keymgmt_request.ebicsUnsecuredRequest

        With mystrHIAorderData
            .Version = "H005"

            'creation du header
            With .header

                .authenticate = True

                'creation du static 
                With .static
                    'creation de l'adresse
                    .HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
                    .PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                    .UserID = MyCLSTeletransmissionEBICS.Client.UserId

                    'creation de l'ordreDetails
                    .OrderDetails.AdminOrderType = "HIA"

                    'creation du product
                    .Product.InstituteID = "EXEMPLE EDITEUR"
                    .Product.Language = "FR"
                    .Product.Value = "SUITE ENTREPRISE"

                    'creation de security medium
                    .SecurityMedium = "0000"

                End With

                'creation du mutable
                .mutable = New EBICS_H005_keymgmt_request.EmptyMutableHeaderType

            End With


            'creation du body
            With .body
                'creation du dataTransfer

                GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "AUTH")
                ' GblClsZALDALIX.Reinit is called with "AUTH" before the authentication
                ' certificate is read and with "ENC" before the encryption certificate is read, so
                ' each read follows its own call.
                Dim theOrderData_Hia_auth As New EBICS_H005_keymgmt_request.HIARequestOrderDataType

                Dim lstCerData As New List(Of Byte())
                Dim lstItChoiType As New List(Of EBICS_H005_keymgmt_request.ItemsChoiceType)

                lstItChoiType.Add(EBICS_H005_keymgmt_request.ItemsChoiceType.X509Certificate)
                lstCerData.Add(MyCLSTeletransmissionEBICS.Client.X509Auth.X509Certificate)

                With theOrderData_Hia_auth
                    .AuthenticationPubKeyInfo.X509Data.Items = lstCerData.ToArray
                    .AuthenticationPubKeyInfo.X509Data.ItemsElementName = lstItChoiType.ToArray
                    .AuthenticationPubKeyInfo.AuthenticationVersion = MyCLSTeletransmissionEBICS.Client.AlgoAuthentification

                End With

                GblClsZALDALIX.Reinit(MyCLSTeletransmissionEBICS, "ENC")
                ' Clearing and reusing the lists leaves the authentication entry intact, because
                ' ToArray already copied it into new arrays.
                lstCerData.Clear()
                lstItChoiType.Clear()

                lstItChoiType.Add(EBICS_H005_keymgmt_request.ItemsChoiceType.X509Certificate)
                lstCerData.Add(MyCLSTeletransmissionEBICS.Client.X509Encr.X509Certificate)

                With theOrderData_Hia_auth
                    .EncryptionPubKeyInfo.X509Data.Items = lstCerData.ToArray
                    .EncryptionPubKeyInfo.X509Data.ItemsElementName = lstItChoiType.ToArray
                    .EncryptionPubKeyInfo.EncryptionVersion = MyCLSTeletransmissionEBICS.Client.AlgoEncryption

                    .PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                    .UserID = MyCLSTeletransmissionEBICS.Client.UserId

                End With

                Dim strbinQuoiQueYsoitMavie As String = SerializeObjectToXML(theOrderData_Hia_auth, GetType(EBICS_H005_keymgmt_request.HIARequestOrderDataType))

                ' Both keys go into one HIARequestOrderDataType, so a single OrderData value
                ' carries them.
                .DataTransfer.OrderData.Value = Generate_UnsecuredOrderData(strbinQuoiQueYsoitMavie)

            End With

        End With

        'Serialize
        Dim UnsignedDataSerialized As String = ""
        UnsignedDataSerialized = SerializeObjectToXML(mystrHIAorderData, GetType(EBICS_H005_keymgmt_request.ebicsUnsecuredRequest))
        Dim strResponse As String = ""

        Dim xsdSchemas As New Dictionary(Of String, String)()
        Dim BasePath As String = System.IO.Path.Combine(Application.StartupPath, "xsd3\")

        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_keymgmt_request_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = Verificate_And_Send(UnsignedDataSerialized, MyCLSTeletransmissionEBICS, strResponse, xsdSchemas)
        If err <> 0 Then
            GestionExceptionEBICS(err, strResponse)
        End If

        xsdSchemas.Clear()
        xsdSchemas.Add("urn:org:ebics:H005", BasePath & "ebics_keymgmt_response_H005.xsd")
        xsdSchemas.Add("http://www.w3.org/2000/09/xmldsig#", BasePath & "xmldsig-core-schema.xsd")

        err = isValidResponse(strResponse, MyCLSTeletransmissionEBICS, mystrHIAorderData, xsdSchemas)

        If err <> 0 Then
            Call GestionExceptionEBICS(err, "")
        End If


        ' Two letters are built, one for the authentication certificate and one for the encryption
        ' certificate. The authentication letter reads its fields from MyCLSTeletransmissionEBICS.
        Dim ResultSigJoi As String = "LETTRE D'INITIALISATION  " & MyCLSTeletransmissionEBICS.Client.AlgoAuthentification & vbCrLf & vbCrLf & vbCrLf & _
                                    "Date : " & Now & vbCrLf & _
                                    "Banque : " & MyCLSTeletransmissionEBICS.Serveur.URL & vbCrLf & _
                                    "PartnerId : " & MyCLSTeletransmissionEBICS.Client.PartnerId & vbCrLf & _
                                    "UserId : " & MyCLSTeletransmissionEBICS.Client.UserId & vbCrLf & _
                                    "HOST ID : " & MyCLSTeletransmissionEBICS.Serveur.HostId & vbCrLf & vbCrLf & vbCrLf & vbCrLf & _
                                    "Certificat : " & vbCrLf & _
                                    "-----BEGIN CERTIFICATE-----" & vbCrLf & ToBase64(MyCLSTeletransmissionEBICS.Client.X509Auth.X509Certificate) & vbCrLf & "-----END CERTIFICATE-----" & vbCrLf & vbCrLf & vbCrLf & _
                                    "Hash de controle : " & vbCrLf & vbCrLf & Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.Client.X509Auth.X509Certificate) & vbCrLf & vbCrLf & "Signature : "

        ' The encryption letter reads every field, including the URL and identifiers, from
        ' Global_CLSTeletransmissionEBICS.
        Dim ResultSigCh As String = "LETTRE D'INITIALISATION  " & Global_CLSTeletransmissionEBICS.Client.AlgoEncryption & vbCrLf & vbCrLf & vbCrLf & _
                                "Date : " & Now & vbCrLf & _
                                "Banque : " & Global_CLSTeletransmissionEBICS.Serveur.URL & vbCrLf & _
                                "PartnerId : " & Global_CLSTeletransmissionEBICS.Client.PartnerId & vbCrLf & _
                                "UserId : " & Global_CLSTeletransmissionEBICS.Client.UserId & vbCrLf & _
                                "HOST ID : " & Global_CLSTeletransmissionEBICS.Serveur.HostId & vbCrLf & vbCrLf & vbCrLf & vbCrLf & _
                                "Certificat : " & vbCrLf & _
                                "-----BEGIN CERTIFICATE-----" & vbCrLf & ToBase64(Global_CLSTeletransmissionEBICS.Client.X509Encr.X509Certificate) & vbCrLf & "-----END CERTIFICATE-----" & vbCrLf & vbCrLf & vbCrLf & _
                                "Hash de controle : " & vbCrLf & vbCrLf & Generate_Hash_For_X509_Certificate(Global_CLSTeletransmissionEBICS.Client.X509Encr.X509Certificate) & vbCrLf & vbCrLf & "Signature : "

        ' HIA is marked OK only after isValidResponse has returned, using the same database
        ' routing as the certificate update above.
        strSQL = "UPDATE SERV_EBICS_PROFIL SET HIA = 'OK' WHERE USERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & ChaineSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & ChaineSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            err_UpdateEasyCertPath = BaseDeDonnees.ExecuterRequete(strSQL, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            err_UpdateEasyCertPath = General.ExecuterRequete(strSQL, "")
        End If


    End Function

#End Region

#Region "Utilities vers les services"

    Public Function GetTypeFichierFromNomFichier(ByVal CheminCompletFichier As String) As String
        Dim result As String = String.Empty

        Try


        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog(String.Format("GetTypeFichierFromNomFichier > Erreur > {0} {1}", ex.Message, ex.StackTrace))
        End Try

        Return result
    End Function

#End Region

End Module
