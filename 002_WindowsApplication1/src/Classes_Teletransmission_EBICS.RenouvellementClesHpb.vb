' Runs the EBICS key-management exchanges for one user. HCS, HCA and PUB send the user's new keys,
' and HPB fetches the bank's keys. Key_Renewal_Initialisation serializes the key order, encrypts
' and signs it, and sends the initialisation request. It leaves the encrypted order segment in
' TabSegments for Key_Renewal_Tranfer, which sends that segment and then copies the ClientNew
' certificates into the profile row. HPB downloads and decrypts the bank's key order data and
' checks it against the schema. It stores that data without asking when
' isRenouvellementHPBAutomatiqueAutorise accepts the bank certificates, and otherwise only after
' the user confirms them in a dialog. All calls share one CLSTeletransmissionEBICS object, whose
' TabSegments, TransactionKey and TransactionID carry state between steps, and each completed
' exchange ends with an UPDATE on SERV_EBICS_PROFIL or SERV_EBICS.
Imports TurboDLL
Imports DevExpress.XtraEditors

Partial Public Module Classes_Teletransmission_EBICS

#Region "Variables"

#End Region

#Region "Télétransmission EBICS"

#Region "Signature des recouvrements"

#End Region

#Region "Fonctions importantes de calcul et de contrôle"

#Region "Initialisation et renouvellement de la clé"

    ''' <summary>
    ''' Builds the key order chosen by OrderType: HCS sends the authentication, encryption and
    ''' signature keys, HCA the first two and PUB only the signature key. It then encrypts and signs
    ''' that order and sends the initialisation-phase request. The order segment is not sent here;
    ''' it waits in TabSegments for Key_Renewal_Tranfer. The value returned is the status from
    ''' isValidResponse.
    ''' </summary>
    Public Function Key_Renewal_Initialisation(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim _status As Integer = 0
        Dim strData As String = ""

        Select Case MyCLSTeletransmissionEBICS.OrderType

            Case OrderTType.HCS

                Dim MyHCSRequestOrderData As New HCSRequestOrderData

                '' Etape 3 : Création de la structure de la demande de clé HCS
                '' -------------------------------------------------------------

                MyHCSRequestOrderData.AuthenticationPubKeyInfo.X509Data = MyCLSTeletransmissionEBICS.ClientNew.X509Auth
                ' HCS takes the key versions from ClientNew, as HCA and PUB do. The certificates
                ' always come from ClientNew.
                MyHCSRequestOrderData.AuthenticationPubKeyInfo.AuthenticationVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoAuthentification
                ' X509DataToRSAKey derives the RSA public key value from the certificate object,
                ' so each key block carries both the certificate and its raw RSA key.
                MyHCSRequestOrderData.AuthenticationPubKeyInfo.PubKeyValue.RSAKeyValue = X509DataToRSAKey(MyCLSTeletransmissionEBICS.ClientNew.X509Auth.Obj_X509Certificate)

                MyHCSRequestOrderData.EncryptionPubKeyInfo.X509Data = MyCLSTeletransmissionEBICS.ClientNew.X509Encr
                MyHCSRequestOrderData.EncryptionPubKeyInfo.EncryptionVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoEncryption
                MyHCSRequestOrderData.EncryptionPubKeyInfo.PubKeyValue.RSAKeyValue = X509DataToRSAKey(MyCLSTeletransmissionEBICS.ClientNew.X509Encr.Obj_X509Certificate)

                MyHCSRequestOrderData.SignaturePubKeyInfo.X509Data = MyCLSTeletransmissionEBICS.ClientNew.X509Sign
                MyHCSRequestOrderData.SignaturePubKeyInfo.SignatureVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoSignature
                MyHCSRequestOrderData.SignaturePubKeyInfo.PubKeyValue.RSAKeyValue = X509DataToRSAKey(MyCLSTeletransmissionEBICS.ClientNew.X509Sign.Obj_X509Certificate)

                ' The partner and user IDs come from Client, not ClientNew; only the key material
                ' sent in the order is new.
                MyHCSRequestOrderData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                MyHCSRequestOrderData.UserID = MyCLSTeletransmissionEBICS.Client.UserId

                ' A serialization failure is written to the console and rethrown, so no request
                ' goes out. A failure to write the dump file is caught by the inner Try, only
                ' written to the console, and the exchange carries on.
                Try
                    '' Sérialisation de la commande HCSRequestOrderData en strData
                    strData = SerializeObjectToXML(MyHCSRequestOrderData, GetType(HCSRequestOrderData))

                    ' The dump name joins PartnerId and UserId with no separator: partner "P1" and
                    ' user "U1" give ebics_HCS_request_P1U1.xml. Each new HCS run for the same
                    ' pair overwrites that file.
                    Dim sPath As String = Application.StartupPath & "\ebics_HCS_request_" & MyCLSTeletransmissionEBICS.Client.PartnerId & MyCLSTeletransmissionEBICS.Client.UserId & ".xml"
                    Try
                        System.IO.File.WriteAllText(sPath, strData)
                    Catch exWrite As Exception
                        Console.Write("HCS_REQUEST_DUMP" & exWrite.Message)
                    End Try
                Catch _Exception As Exception
                    Console.Write("ERROR_CREATE_HCSREQUEST" + _Exception.Message)
                    Throw
                End Try

            ' HCA carries only the authentication and encryption keys; no signature key block is
            ' filled.
            Case OrderTType.HCA

                Dim MyHCARequestOrderData As New HCARequestOrderData

                '' Etape 3 : Création de la structure de la demande de clé HCA
                '' -------------------------------------------------------------

                MyHCARequestOrderData.AuthenticationPubKeyInfo.X509Data = MyCLSTeletransmissionEBICS.ClientNew.X509Auth
                MyHCARequestOrderData.AuthenticationPubKeyInfo.AuthenticationVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoAuthentification
                MyHCARequestOrderData.AuthenticationPubKeyInfo.PubKeyValue.RSAKeyValue = X509DataToRSAKey(MyCLSTeletransmissionEBICS.ClientNew.X509Auth.Obj_X509Certificate)

                MyHCARequestOrderData.EncryptionPubKeyInfo.X509Data = MyCLSTeletransmissionEBICS.ClientNew.X509Encr
                MyHCARequestOrderData.EncryptionPubKeyInfo.EncryptionVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoEncryption
                MyHCARequestOrderData.EncryptionPubKeyInfo.PubKeyValue.RSAKeyValue = X509DataToRSAKey(MyCLSTeletransmissionEBICS.ClientNew.X509Encr.Obj_X509Certificate)

                MyHCARequestOrderData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                MyHCARequestOrderData.UserID = MyCLSTeletransmissionEBICS.Client.UserId

                Try
                    '' Sérialisation de la commande HCARequestOrderData en strData
                    strData = SerializeObjectToXML(MyHCARequestOrderData, GetType(HCARequestOrderData))
                Catch _Exception As Exception
                    Console.Write("ERROR_CREATE_HCSREQUEST" + _Exception.Message)
                    Throw
                End Try

            ' PUB carries only the signature key, built the same way as the signature block of
            ' HCS.
            Case OrderTType.PUB

                '' Etape 3 : Création de la structure de la demande de clé PUB
                '' -------------------------------------------------------------

                Dim MySignaturePubKeyOrderData As New SignaturePubKeyOrderData

                MySignaturePubKeyOrderData.SignaturePubKeyInfo.X509Data = MyCLSTeletransmissionEBICS.ClientNew.X509Sign
                MySignaturePubKeyOrderData.SignaturePubKeyInfo.SignatureVersion = MyCLSTeletransmissionEBICS.ClientNew.AlgoSignature
                MySignaturePubKeyOrderData.SignaturePubKeyInfo.PubKeyValue.RSAKeyValue = X509DataToRSAKey(MyCLSTeletransmissionEBICS.ClientNew.X509Sign.Obj_X509Certificate)

                MySignaturePubKeyOrderData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                MySignaturePubKeyOrderData.UserID = MyCLSTeletransmissionEBICS.Client.UserId


                Try
                    '' Sérialisation de la commande MySignaturePubKeyOrderData en strData
                    strData = SerializeObjectToXML(MySignaturePubKeyOrderData, GetType(SignaturePubKeyOrderData))
                Catch _Exception As Exception
                    Console.Write("ERROR_CREATE_PUBREQUEST" + _Exception.Message)
                    Throw
                End Try

        End Select

        ' Generate_OrderData turns the UTF-8 bytes of the serialized order into a
        ' ClsEBICSOrderData. Only its first segment and its transaction key are used afterwards.
        Dim obj_ClsEBICSOrderData As Classes_Teletransmission_EBICS.ClsEBICSOrderData = _
            Generate_OrderData(System.Text.Encoding.UTF8.GetBytes(strData), MyCLSTeletransmissionEBICS)

        ' The segment is appended, not assigned. Key_Renewal_Tranfer sends TabSegments(0), so the
        ' list must be empty when this method starts, or the transfer would send an older segment.
        MyCLSTeletransmissionEBICS.TabSegments.Add(obj_ClsEBICSOrderData.TabSegments(0))

        ' Stored on the shared object before the signature data is processed below.
        MyCLSTeletransmissionEBICS.TransactionKey = obj_ClsEBICSOrderData.TransactionKey

        '' génération de la demande XML
        '' -------------------------------
        Dim obj_ebicsRequest As New ebicsRequest

        With obj_ebicsRequest.body

            '' Etape 4 : Génération de la valeur "Transaction key"
            '' -----------------------------------------------------

            .DataTransfer.DataEncryptionInfo.authenticate = True
            ' Names the bank encryption key with version E002 and a SHA-256 digest. The digest is
            ' computed by ZaldaLix_GenerateBankPubKeyDigest from the bank data for "Encr".
            .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Version = "E002"
            .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
            .DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyCLSTeletransmissionEBICS, "Encr")

            '' Génération de la signature pour l'étape 5
            '' -------------------------------------------
            Dim obj_OrderSignatureData As New OrderSignatureData

            obj_OrderSignatureData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            obj_OrderSignatureData.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            ' The declared signature version comes from Client, while every key being sent comes
            ' from ClientNew.
            obj_OrderSignatureData.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature
            ' The signature is computed over the same UTF-8 bytes of strData that went to
            ' Generate_OrderData. It therefore covers the plain order, not the encrypted segment.
            obj_OrderSignatureData.SignatureValue = _
                Generate_Signature(System.Text.Encoding.UTF8.GetBytes(strData), MyCLSTeletransmissionEBICS)

            '' Etape 5 : Génération de la valeur "SignatureData"               
            '' -----------------------------------------------------

            Dim obj_UserSignatureData As New UserSignatureData

            ' The collection holds exactly one entry, this user's signature.
            obj_UserSignatureData.OrderSignatureDataCollection.Add(obj_OrderSignatureData)

            Dim strSignatureDataResul As String = SerializeObjectToXML(obj_UserSignatureData, GetType(UserSignatureData))

            ' The signature data goes through Generate_OrderData on its own. That call keeps the
            ' TransactionKey stored on the object above, so both parts are encrypted with the key
            ' the request carries.
            Dim obj_ClsEBICSOrderData2 As Classes_Teletransmission_EBICS.ClsEBICSOrderData = _
                Generate_OrderData(System.Text.Encoding.UTF8.GetBytes(strSignatureDataResul), MyCLSTeletransmissionEBICS)
            ' The request carries the transaction key returned by the second Generate_OrderData
            ' call, the one made for the signature data.
            .DataTransfer.DataEncryptionInfo.TransactionKey = obj_ClsEBICSOrderData2.TransactionKey
            .DataTransfer.SignatureData.authenticate = True
            ' Only the first segment of the encrypted signature data is sent, in this
            ' initialisation request itself.
            .DataTransfer.SignatureData.Value = obj_ClsEBICSOrderData2.TabSegments(0)

        End With

        '' génération de l'entête
        '' ------------------------------------------
        With obj_ebicsRequest.header
            .authenticate = True
            ' The initialisation phase carries no segment number. The order segment follows in the
            ' transfer phase.
            .mutable.TransactionPhase = TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing

            '' génération de l'entête statique
            '' -------------------------------

            '' Chaine Generee aleatoirement
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = System.DateTime.Now
            .static.Product.InstituteID = "EDITEUR EXEMPLE"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"

            ' Taken from the shared object, so the header names the same order type as the case
            ' chosen above.
            .static.OrderDetails.OrderType = MyCLSTeletransmissionEBICS.OrderType
            .static.OrderDetails.OrderAttribute = OrderAttributeType.OZHNN
            .static.OrderDetails.OrderID = MyCLSTeletransmissionEBICS.OrderId
            .static.OrderDetails.StandardOrderParams = New StandardOrderParams

            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId

            ' This request type includes the bank key digests. HPB below uses
            ' ebicsNoPubKeyDigestsRequest, which has no such element.
            .static.BankPubKeyDigests = Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)
            .static.SecurityMedium = "0000"
            ' One segment is declared, matching Key_Renewal_Tranfer, which sends only
            ' TabSegments(0) with lastSegment set.
            .static.NumSegments = "1"

        End With

        '' Génération de la signature de l'AuthSignature
        obj_ebicsRequest.AuthSignature = Generate_AuthSignature(obj_ebicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)

        '' Convertion de l'objet _ebicsRequest en strXML
        Dim strRequeteXML As String = SerializeObjectToXML(obj_ebicsRequest, GetType(ebicsRequest))
        ' Verificate_And_Send fills this ByRef with the server's reply.
        Dim strResult As String = ""

        ' The reply is checked in two stages: the send status first, then isValidResponse against
        ' the request that was sent. Each non-zero status goes to GestionExceptionEBICS.
        _status = Verificate_And_Send(strRequeteXML, MyCLSTeletransmissionEBICS, strResult, Nothing)
        If _status <> 0 Then
            GestionExceptionEBICS(_status, strResult)
        End If
        _status = isValidResponse(strResult, MyCLSTeletransmissionEBICS, obj_ebicsRequest)
        If _status <> 0 Then
            GestionExceptionEBICS(_status, "")
        End If

        ' Sets STATUS to 'OK' on the profile row for this user and partner. The server is found by
        ' its HostId and URL pair. Each single quote in these values is doubled so it stays inside
        ' its SQL literal.
        Dim StrRQTUPDATE_SERV_EBICS_PROFIL As String = "UPDATE SERV_EBICS_PROFIL " & _
                                      "SET STATUS = 'OK' " & _
                                      "WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") & "' " & _
                                      "AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") & "' " & _
                                      "AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM " & _
                                      "SERV_EBICS" & " WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"

        Dim Retour_Tag As Integer = 0

        ' Uses BaseDeDonnees.ExecuterRequete when glstBddSql lists the transmission module's
        ' database name, and General.ExecuterRequete otherwise.
        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            Retour_Tag = BaseDeDonnees.ExecuterRequete(StrRQTUPDATE_SERV_EBICS_PROFIL, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            Retour_Tag = General.ExecuterRequete(StrRQTUPDATE_SERV_EBICS_PROFIL, "")
        End If

        Return _status

    End Function


    ''' <summary>
    ''' Sends the segment left in TabSegments(0) by Key_Renewal_Initialisation, under the shared
    ''' TransactionID. Once the reply has been checked, it makes the ClientNew certificates the
    ''' profile's current ones. It must run after the initialisation on the same object.
    ''' </summary>
    Public Function Key_Renewal_Tranfer(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim _status As Integer = 0

        '' Construction de la requete
        '' ------------------------------

        Dim obj_ebicsRequest As New ebicsRequest

        With obj_ebicsRequest.body

            '' étape 6 : Génération de la valeur "OrderData"
            ''----------------------------------------------
            .DataTransfer.OrderData.Value = MyCLSTeletransmissionEBICS.TabSegments(0)

        End With
        ' The transfer header has no order details, partner or user ID, or bank digests; the
        ' server ties the request to the transaction through TransactionID alone.
        With obj_ebicsRequest.header

            .authenticate = True

            '' Génération de l'entête volatile
            '' -------------------------------

            .mutable.SegmentNumber.lastSegment = True
            ' Exactly one segment, numbered 1 and marked last, is sent. Any further entries in
            ' TabSegments are ignored.
            .mutable.SegmentNumber.Value = 1

            .mutable.TransactionPhase = TransactionPhaseType.Transfer

            '' Génération de l'entête statique
            '' -------------------------------

            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId

            ' Nothing in this file assigns TransactionID, so it must already hold the ID of the
            ' transaction opened by the initialisation request.
            .static.TransactionID = MyCLSTeletransmissionEBICS.TransactionID

        End With

        '' Génération de la signature de l'AuthSignature
        '' --------------------------------------------
        obj_ebicsRequest.AuthSignature = Generate_AuthSignature(obj_ebicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)

        '' Convertion de l'objet _ebicsRequest en strXML
        Dim strRequeteXML As String = SerializeObjectToXML(obj_ebicsRequest, GetType(ebicsRequest))

        ' Verificate_And_Send fills this ByRef with the reply, which is then checked the same way
        ' as in the initialisation.
        Dim strResult As String = ""

        _status = Verificate_And_Send(strRequeteXML, MyCLSTeletransmissionEBICS, strResult, Nothing)
        If _status <> 0 Then

            GestionExceptionEBICS(_status, strResult)

        End If
        _status = isValidResponse(strResult, MyCLSTeletransmissionEBICS, obj_ebicsRequest)
        If _status <> 0 Then

            GestionExceptionEBICS(_status, "")

        End If

        ' Placed after the reply checks. It empties the three _NEW config columns and
        ' MOT_DE_PASSE, and copies the ClientNew config strings into the current columns. Each
        ' ClientNew certificate is stored in Base64 along with the hash from
        ' Generate_Hash_For_X509_Certificate. The Base64 values need no quote doubling, since that
        ' alphabet has no quote.
        Dim StrRQTUPDATE_SERV_EBICS_PROFIL As String = "UPDATE SERV_EBICS_PROFIL " & _
                                      "SET CERT_AUTH_CONFIG_NEW = NULL, " & _
                                      "CERT_ENCR_CONFIG_NEW = NULL, " & _
                                      "CERT_SIGN_CONFIG_NEW = NULL, " & _
                                      "MOT_DE_PASSE = '', " & _
                                      "CERT_AUTH_CONFIG = '" & Replace(MyCLSTeletransmissionEBICS.ClientNew.Config_Cert_Auth, "'", "''") & "', " & _
                                      "CERT_ENCR_CONFIG = '" & Replace(MyCLSTeletransmissionEBICS.ClientNew.Config_Cert_Encr, "'", "''") & "', " & _
                                      "CERT_SIGN_CONFIG = '" & Replace(MyCLSTeletransmissionEBICS.ClientNew.Config_Cert_Sign, "'", "''") & "', " & _
                                      "CERT_SIGN_X509 = '" & ToBase64(MyCLSTeletransmissionEBICS.ClientNew.X509Sign.X509Certificate) & "', " & _
                                      "CERT_SIGN_HASH = '" & Replace(Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.ClientNew.X509Sign.X509Certificate), "'", "''") & "', " & _
                                      "CERT_AUTH_X509 = '" & ToBase64(MyCLSTeletransmissionEBICS.ClientNew.X509Auth.X509Certificate) & "', " & _
                                      "CERT_ENCR_X509 = '" & ToBase64(MyCLSTeletransmissionEBICS.ClientNew.X509Encr.X509Certificate) & "', " & _
                                      "CERT_AUTH_HASH = '" & Replace(Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.ClientNew.X509Auth.X509Certificate), "'", "''") & "', " & _
                                      "CERT_ENCR_HASH = '" & Replace(Generate_Hash_For_X509_Certificate(MyCLSTeletransmissionEBICS.ClientNew.X509Encr.X509Certificate), "'", "''") & "' " & _
                                      "WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") & "' " & _
                                      "AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") & "' " & _
                                      "AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM " & _
                                      "SERV_EBICS" & " WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"

        Dim Retour_Tag As Integer = 0

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            Retour_Tag = BaseDeDonnees.ExecuterRequete(StrRQTUPDATE_SERV_EBICS_PROFIL, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            Retour_Tag = General.ExecuterRequete(StrRQTUPDATE_SERV_EBICS_PROFIL, "")
        End If
        ' Returns the isValidResponse status of the transfer reply.
        Return _status

    End Function

#End Region

#Region "Host Parameter"

    ''' <summary>
    ''' Downloads the bank's public keys and decrypts them. It validates the XML against ebics.xsd
    ''' and stores it in SERV_EBICS, automatically or after user confirmation. It then marks the
    ''' profile STATUS 'OK' and returns the schema-validation status.
    ''' </summary>
    Public Function HPB(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim _status As Integer = 0

        '' Construction de la requete
        '' ------------------------------
        Dim obj_ebicsRequest As New ebicsNoPubKeyDigestsRequest

        With obj_ebicsRequest

            ' Protocol version and revision are fixed. This request type has no BankPubKeyDigests,
            ' unlike the requests built by the two methods above.
            .Version = "H003"
            .Revision = "1" '' Valeur tjs égale à 1
            ' Header fields are filled before AuthSignature is computed, so they are covered by
            ' it.
            With .header

                .authenticate = True ''Tjs true

                '' Génération de l'entête statique
                '' -------------------------------

                With .static

                    ' The user is identified by the current Client IDs; no key of ClientNew is
                    ' involved in HPB.
                    .HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
                    .PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
                    .UserID = MyCLSTeletransmissionEBICS.Client.UserId

                    .Timestamp = Now()
                    .Nonce = GblClsZALDALIX.Generate_Nonce(32)

                    .Product.InstituteID = "EDITEUR EXEMPLE"
                    .Product.Language = "FR"
                    .Product.Value = "SUITE ENTREPRISE"

                    With .OrderDetails
                        ' HPB uses attribute DZHNN, where the key-renewal requests use OZHNN.
                        .OrderAttribute = OrderAttributeType.DZHNN
                        .OrderType = OrderTType.HPB
                    End With

                    .SecurityMedium = "0000"

                End With

                ' The mutable header and body are both empty: HPB sends no order data of its own.
                .mutable = New EmptyMutableHeaderType

            End With

            .body = New body()

            '' Génération de la signature
            .AuthSignature = Generate_AuthSignature(obj_ebicsRequest, GetType(ebicsNoPubKeyDigestsRequest), MyCLSTeletransmissionEBICS)

        End With

        ' Convertion de l'objet _ebicsRequest en strdata
        Dim strdata As String = ""
        ' Serialized only after AuthSignature is set, so the signature is part of the XML that is
        ' sent.
        strdata = SerializeObjectToXML(obj_ebicsRequest, GetType(ebicsNoPubKeyDigestsRequest))

        Dim strResult As String = ""

        ' The reply is checked in the same two stages as the key-renewal requests.
        _status = Verificate_And_Send(strdata, MyCLSTeletransmissionEBICS, strResult, Nothing)
        If _status <> 0 Then

            GestionExceptionEBICS(_status, strResult)

        End If
        _status = isValidResponse(strResult, MyCLSTeletransmissionEBICS, obj_ebicsRequest)
        If _status <> 0 Then

            GestionExceptionEBICS(_status, "")

        End If

        '' Étape 6 : Génération de la valeur "OrderData"
        ''----------------------------------------------

        Dim objTmpClsEBICSResponse As New ebicsKeyManagementResponse
        ' The reply is read again as an ebicsKeyManagementResponse to get the transaction key and
        ' the encrypted order data.
        objTmpClsEBICSResponse = DeserializeXMLToObject(strResult, GetType(ebicsKeyManagementResponse))
        MyCLSTeletransmissionEBICS.TransactionKey = objTmpClsEBICSResponse.body.DataTransfer.DataEncryptionInfo.TransactionKey

        ' The response order data is stored in Base64 in TabSegments, as
        ' Key_Renewal_Initialisation stores its segment. Extraction_Order_Data gets only the
        ' shared object, so the key and segment have to be on it before that call.
        MyCLSTeletransmissionEBICS.TabSegments.Add(ToBase64(objTmpClsEBICSResponse.body.DataTransfer.OrderData.Value))

        Dim strHPBRecupOrderData As String = System.Text.Encoding.UTF8.GetString(Extraction_Order_Data(MyCLSTeletransmissionEBICS))


        ' CLSEBICSBank parses the bank certificates out of the decrypted XML before the schema
        ' check. Those certificates feed the automatic-renewal test below.
        Dim obj_CLSEBICSBank As New CLSEBICSBank(MyCLSTeletransmissionEBICS.Serveur.HostId, MyCLSTeletransmissionEBICS.Serveur.URL, strHPBRecupOrderData, False)

        '' Contrôle supplémentaire pour vérifier la présence du noeud <partnerinfo> dans l'élément HPB

        _status = isValidXML(strHPBRecupOrderData, MyCLSTeletransmissionEBICS.Liste_Erreurs, "ebics.xsd", Nothing)
        ' The schema result replaces _status, and the messages collected in Liste_Erreurs are
        ' passed to GestionExceptionEBICS.
        If _status <> 0 Then
            '' Le XML n'est pas valide par rapport au fichier XSD interne
            GestionExceptionEBICS(_status, MyCLSTeletransmissionEBICS.Liste_Erreurs)

        End If

        ' When the certificates pass isRenouvellementHPBAutomatiqueAutorise, the bank data is
        ' stored at once. Otherwise the user must confirm it in the HPB validation form.
        If isRenouvellementHPBAutomatiqueAutorise(obj_CLSEBICSBank.X509Encr.X509Certificate, obj_CLSEBICSBank.X509Auth.Obj_X509Certificate, MyCLSTeletransmissionEBICS.Serveur.URL, MyCLSTeletransmissionEBICS.Serveur.HostId) Then
            UpdateServeurEBICS(strHPBRecupOrderData, MyCLSTeletransmissionEBICS)
        Else
            Dim _fomHPBValidation As New ClsModalForm(ClsModalForm.Type_Form.TypeFormHPBValidation, MyCLSTeletransmissionEBICS, strHPBRecupOrderData, General.FrmDialogCommunication)

            Dim dialogResulValidation As DialogResult = _fomHPBValidation.ShowDialog
            ' Any answer other than OK shows an error box and raises code 99999, and
            ' UpdateServeurEBICS is not called on this path.
            If dialogResulValidation <> Windows.Forms.DialogResult.OK Then
                XtraMessageBox.Show(TurboDLL.General.Traduire("Les certificats serveurs n'ont pas été validés, la télétransmission sur ce serveur ne peut continuer"), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GestionExceptionEBICS(99999, TurboDLL.General.Traduire("Certificats serveurs non validés"))
            Else
                UpdateServeurEBICS(strHPBRecupOrderData, MyCLSTeletransmissionEBICS)
            End If

        End If

        ' The same STATUS 'OK' update as after the key-renewal initialisation, run once the bank
        ' data has been stored.
        Dim StrRQTUPDATE_SERV_EBICS_PROFIL As String = "UPDATE SERV_EBICS_PROFIL " & _
                                              "SET STATUS = 'OK' " & _
                                              "WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") & "' " & _
                                              "AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") & "' " & _
                                              "AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM " & _
                                              "SERV_EBICS" & " WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"

        Dim Retour_Tag As Integer = 0

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            Retour_Tag = BaseDeDonnees.ExecuterRequete(StrRQTUPDATE_SERV_EBICS_PROFIL, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            Retour_Tag = General.ExecuterRequete(StrRQTUPDATE_SERV_EBICS_PROFIL, "")
        End If

        ' Returns the status from isValidXML; the earlier send and response statuses are
        ' overwritten by then.
        Return _status

    End Function

    ''' <summary>
    ''' Stores the decrypted HPB XML in Base64 in the SERV_EBICS row matching HostId and URL. It
    ''' then writes a plain copy of the same XML under the log folder.
    ''' </summary>
    Private Sub UpdateServeurEBICS(mystrHPBOrderDataXML As String, MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS)

        ' The XML is stored in Base64, so only HostId and URL need their quotes doubled.
        Dim StrRQT As String = "UPDATE SERV_EBICS SET HPB = '" & ToBase64(mystrHPBOrderDataXML) & "' " & _
                                "WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") & "' " & _
                                "AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "';"

        Dim Retour_Tag As Integer = 0

        If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            Retour_Tag = BaseDeDonnees.ExecuterRequete(StrRQT, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            Retour_Tag = General.ExecuterRequete(StrRQT, "")
        End If
        ' The file is named after HostId, so HostId "H1" gives log\H1.HPB, overwritten on each
        ' run. File.WriteAllText does not create the log folder. Because the write follows the
        ' database update, a failed write leaves that update already done.
        Dim sPath As String = Application.StartupPath & "\log\" & MyCLSTeletransmissionEBICS.Serveur.HostId & ".HPB"
        System.IO.File.WriteAllText(sPath, mystrHPBOrderDataXML)

    End Sub
    ''' <summary>
    ''' Decides whether the bank's encryption and authentication certificates may be accepted
    ''' without asking the user. If either certificate is not in the white list, it opens an HTTPS
    ''' exchange with the server URL and compares the bank certificates with the TLS server
    ''' certificate. Every failed check and every exception returns False, which sends HPB to manual
    ''' validation.
    ''' </summary>
    Private Function isRenouvellementHPBAutomatiqueAutorise(ByRef _certEncr() As Byte, ByRef _certAuth() As Byte, strURL As String, HostID As String) As Boolean
        ' Both certificates must be in the white list for this shortcut; it skips every network
        ' and chain check below.
        If isPresentDansWhiteListe(_certEncr) AndAlso isPresentDansWhiteListe(_certAuth) Then
            Return True
        End If
        Try
            ' Créer la requête HEV via HTTPS
            Dim hevRequest As New ebicsHEVRequest()
            hevRequest.HostID = HostID

            ' The HEV request is posted only to open the HTTPS connection. Its response body is
            ' closed unread, and only the server certificate is used.
            Dim hevRequestXML As String = SerializeObjectToXMLH000(hevRequest, GetType(ebicsHEVRequest))

            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(strURL)
            request.ContentType = "text/xml"
            request.Method = "POST"
            ' ContentLength is the character count of the XML written below through the
            ' StreamWriter.
            request.ContentLength = hevRequestXML.Length

            Dim _cNew As System.Security.Cryptography.X509Certificates.X509Certificate2
            Dim certEncrNew As System.Security.Cryptography.X509Certificates.X509Certificate2
            Dim certAuthNew As System.Security.Cryptography.X509Certificates.X509Certificate2

            Dim chain As System.Security.Cryptography.X509Certificates.X509Chain
            Dim chainEncr As System.Security.Cryptography.X509Certificates.X509Chain
            Dim chainAuth As System.Security.Cryptography.X509Certificates.X509Chain

            Dim _issuerX509Ca As String
            Dim _issuerX509EncrCa As String
            Dim _issuerX509AuthCa As String
            Dim strCNEncr As String
            Dim strCNAuth As String

            Using writer As New System.IO.StreamWriter(request.GetRequestStream())
                writer.Write(hevRequestXML)
            End Using

            ' Obtenir la réponse
            request.GetResponse().Close()
            ' ServicePoint.Certificate holds the TLS certificate the server presented. A
            ' connection that presented none leads to manual validation.
            If request.ServicePoint.Certificate Is Nothing Then
                Return False
            Else

                ' On vérifie que le certificat livré dans HPB est bien le même que celui renvoyé lors de l'échange HTTPS
                ' Si ce certificat est différent cela sous-entend que le certificat a changé et qu'il faut valider manuellement
                _cNew = New System.Security.Cryptography.X509Certificates.X509Certificate2(request.ServicePoint.Certificate)
                ' Both bank certificates are built from their DER bytes as received from HPB.
                certEncrNew = New System.Security.Cryptography.X509Certificates.X509Certificate2(_certEncr)
                certAuthNew = New System.Security.Cryptography.X509Certificates.X509Certificate2(_certAuth)
                ' A certificate counts as self-signed when its Issuer and Subject strings are
                ' equal; one such certificate is enough to refuse.
                If certEncrNew.Issuer.Equals(certEncrNew.Subject) OrElse certAuthNew.Issuer.Equals(certAuthNew.Subject) Then

                    ' les certificats ne doivent pas être auto-signés
                    Return False
                ElseIf Not certEncrNew.Verify OrElse Not certAuthNew.Verify Then
                    ' Aucun des certificats ne peut avoir été emis par la CA du client sinon ils ne passeraient pas le Verify
                    Return False
                Else

                    ' Vérifier que les certificats encr et auth sont bien signés par la même ACI
                    chain = New System.Security.Cryptography.X509Certificates.X509Chain()
                    chainEncr = New System.Security.Cryptography.X509Certificates.X509Chain()
                    chainAuth = New System.Security.Cryptography.X509Certificates.X509Chain()
                    ' The Build results are not checked. Each chain holds whatever elements Build
                    ' produced.
                    chain.Build(_cNew)
                    chainEncr.Build(certEncrNew)
                    chainAuth.Build(certAuthNew)

                    ' Une chaine de certificat peut être composée de plusieurs certificats, ici on est intéressé par la CA racine dans les 3 cas
                    _issuerX509EncrCa = chainEncr.ChainElements(chainEncr.ChainElements.Count - 1).Certificate.Issuer
                    ' The last chain element is the top of the chain, and its Issuer names the
                    ' root. Each chain must hold at least one element for this index.
                    _issuerX509AuthCa = chainAuth.ChainElements(chainAuth.ChainElements.Count - 1).Certificate.Issuer
                    _issuerX509Ca = chain.ChainElements(chain.ChainElements.Count - 1).Certificate.Issuer

                    ' Automatic acceptance is refused when the TLS certificate's root matches the
                    ' root of either bank certificate. The encryption and authentication roots are
                    ' never compared with each other.
                    If _issuerX509Ca.Equals(_issuerX509AuthCa) OrElse _issuerX509Ca.Equals(_issuerX509EncrCa) Then
                        Return False
                    Else
                        ' Si on tombe dans ce cas cela sous-entend que l’échange https est effectué sur un domaine différent de celui indiqué dans les certificats ce qui code en dur est impossible pour une banque
                        strCNEncr = certEncrNew.Subject.Split(","c)(0).Replace("CN=", "").Replace("*", "")
                        ' The first comma-separated part of Subject is taken, with "CN=" and "*"
                        ' removed. For example, "CN=*.alpha, O=Org" gives ".alpha". A Subject that
                        ' does not start with CN yields that first part unchanged.
                        strCNAuth = certAuthNew.Subject.Split(","c)(0).Replace("CN=", "").Replace("*", "")
                        ' Both extracted names must appear in the server URL, or the user has to
                        ' validate manually.
                        If Not strURL.Contains(strCNEncr) OrElse Not strURL.Contains(strCNAuth) Then
                            Return False
                        End If
                    End If
                    ' Reached only when every check above has passed.
                    Return True
                End If

            End If

        Catch ex As Exception
            ' Any error, such as a network failure or a malformed certificate, is logged in both
            ' logs and leads to manual validation.
            Internet.Ecrit_Log("Erreur lors du renouvellement automatique: " & ex.Message)
            GestionLogs.Ecrit_Log_Exception("Erreur lors du renouvellement automatique : " & ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Base64 overload of the check above. FromBase64String throws a FormatException on malformed
    ''' input, and that call sits outside the Try of the byte overload.
    ''' </summary>
    Private Function isRenouvellementHPBAutomatiqueAutorise(_certEncr As String, _certAuth As String, strURL As String, HostID As String) As Boolean
        Return isRenouvellementHPBAutomatiqueAutorise(System.Convert.FromBase64String(_certEncr), System.Convert.FromBase64String(_certAuth), strURL, HostID)

    End Function

#End Region

#End Region

#End Region

End Module
