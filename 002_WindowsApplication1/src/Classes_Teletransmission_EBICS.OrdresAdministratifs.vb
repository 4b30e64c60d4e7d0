' Builds, signs, sends and checks the administrative EBICS exchanges: four download orders (HPD,
' HTD, HKD, PTK), the SPR order that revokes the subscriber profile, and the HEV version query.
' Each order method fills an ebicsRequest header from the CLSTeletransmissionEBICS session (host,
' partner, user, bank key digests) and attaches an authentication signature. It then serialises
' the request with SerializeObjectToXML, posts it through Verificate_And_Send and hands any
' nonzero status to GestionExceptionEBICS. Download responses are deserialised so their
' transaction key and order-data segments can be stored on the session before the order data is
' extracted and then written out or passed on. Every method ends by updating SERV_EBICS_PROFIL
' (SERV_EBICS for HEV) through whichever query runner matches the configured database, with
' EchapperTexteSql doubling quotes in the values.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.Xml
Imports System.Text
Imports System.Xml
Imports Org.BouncyCastle
Imports Org.BouncyCastle.X509
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Generators
Imports Org.BouncyCastle.Crypto.Operators
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.OpenSsl
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Utilities.IO
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress
Imports TurboDLL
Imports System.Xml.Serialization
Imports DevExpress.XtraEditors


Partial Module Classes_Teletransmission_EBICS

#Region "Role 5"

#Region "EBICS methods"
#Region "Rule 3"
    ''' <summary>
    ''' Runs a single-exchange download: only the initialisation request is sent, and the one
    ''' returned segment is turned into order content. That content is checked as XML and saved in
    ''' the key folder as &lt;HostId&gt;.HPD. Returns the code of the final isValidXML call, so 0
    ''' means the extracted content passed.
    ''' </summary>
    Public Function HPD(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim MyInteger As Integer = 0
        Dim MyEbicsRequest As New ebicsRequest
        Dim MyEbicsResponse As String
        Dim MyString As String

#Region "Request"

#Region "Generation de la requete"
        ' Initialisation phase with no segment number. Across HPD, HTD, HKD and PTK the header
        ' differs only in OrderType, and in HPD using StandardOrderParams where the other three
        ' use GenericOrderParams; all four use DZHNN.
        With MyEbicsRequest.header
            .authenticate = True
            .mutable.TransactionPhase = TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing
            ' A new nonce and the current time are set on every call, so each serialised request
            ' differs and has to be signed after these values are in place.
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = Date.Now
            .static.Product.InstituteID = "EDITEUR EXEMPLE"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"
            .static.OrderDetails.OrderType = OrderTType.HPD
            .static.OrderDetails.StandardOrderParams = New StandardOrderParams
            .static.OrderDetails.OrderAttribute = OrderAttributeType.DZHNN
            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            .static.BankPubKeyDigests = Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)
            .static.SecurityMedium = "0000"
        End With
        MyEbicsRequest.body = New ebicsRequestbody
        ' The authentication signature is computed from the request once its header and body are
        ' filled, so a header or body field changed after this line would not be reflected in it.
        MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)
#End Region

#Region "Verification XML"
        ' The serialised text is both what gets validated and what gets sent. HPD checks its
        ' request with isValidXML before sending; HTD, HKD and PTK send theirs without that check.
        MyString = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))
        MyInteger = isValidXML(MyString, Global_CLSTeletransmissionEBICS.Liste_Erreurs)

        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger)
#End Region

#Region "Verification & Envoi"
        'Envoyer la requete
        MyEbicsResponse = ""

        ' Verificate_And_Send returns a status code and fills MyEbicsResponse by reference. On a
        ' nonzero status the raw response text is passed along to GestionExceptionEBICS.
        MyInteger = Verificate_And_Send(MyString, MyCLSTeletransmissionEBICS, MyEbicsResponse)
        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, MyEbicsResponse)
#End Region
#End Region

#Region "Response"

        'Verifer la reponse
        MyInteger = isValidResponse(MyEbicsResponse, MyCLSTeletransmissionEBICS, MyEbicsRequest)

        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, "")

        ' The empty instance created here is replaced by the DeserializeXMLToObject result, which
        ' is Nothing when the text cannot be deserialised.
        Dim MyEbicsFinalResponse As New ebicsResponse

        MyEbicsFinalResponse = DeserializeXMLToObject(MyEbicsResponse, GetType(ebicsResponse))
        ' HPD keeps the transaction ID, key and segment on the shared
        ' Global_CLSTeletransmissionEBICS rather than on the argument. Extraction_Order_Data and
        ' the output path below read that same global, so it must be the session this request was
        ' sent for.
        Global_CLSTeletransmissionEBICS.TransactionID = MyEbicsFinalResponse.header.static.TransactionID
        Global_CLSTeletransmissionEBICS.TransactionKey = MyEbicsFinalResponse.body.DataTransfer.DataEncryptionInfo.TransactionKey
        Global_CLSTeletransmissionEBICS.TabSegments.Add(MyEbicsFinalResponse.body.DataTransfer.OrderData.Value)


        'We will only get 1 wus response
        Dim StrContenu As String
        ' Extraction_Order_Data is given the object whose TransactionKey and TabSegments were set
        ' just above, so those assignments have to come first. Its bytes are decoded as UTF-8 so
        ' they can be validated as XML and written as text.
        StrContenu = System.Text.Encoding.UTF8.GetString(Extraction_Order_Data(Global_CLSTeletransmissionEBICS))

        'Verification XML
        MyInteger = isValidXML(StrContenu, Global_CLSTeletransmissionEBICS.Liste_Erreurs)

        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger)

        'ecriture du fichier            
        Dim mypath As String = Application.StartupPath & "\key\" & Global_CLSTeletransmissionEBICS.Serveur.HostId & ".HPD"

        ' WriteAllText replaces any earlier file. For example, HostId "BANK1" gives
        ' <StartupPath>\key\BANK1.HPD. The key folder must already exist, because WriteAllText
        ' does not create directories.
        System.IO.File.WriteAllText(mypath, StrContenu)

#End Region
        'Insertion de l'user
        Dim mysqlstr As String
        ' Sets STATUS to 'OK' on the profile row matched by user and partner, plus the server row
        ' whose HOSTID and URL match the session. Each value goes through EchapperTexteSql, so an
        ' apostrophe in an ID is doubled instead of ending the literal.
        mysqlstr = "UPDATE SERV_EBICS_PROFIL SET STATUS = '" & "OK" & "' WHERE USERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim MyCpt As Integer = 0
        ' When the database name configured for the transmission module is listed in glstBddSql,
        ' the query runs through TurboDLL.BaseDeDonnees for that module; otherwise it runs through
        ' General.ExecuterRequete. MyCpt holds whatever value the chosen runner returns.
        If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            MyCpt = TurboDLL.BaseDeDonnees.ExecuterRequete(mysqlstr, Acces_Donnees.ListeModule.ModuleTransmission.BDD)
        Else
            MyCpt = General.ExecuterRequete(mysqlstr)
        End If

        Return MyInteger

    End Function

    ''' <summary>
    ''' Initialises an HTD download and stores the total segment count, the first segment and the
    ''' transaction key on the argument. Only when that first response is also the last segment does
    ''' it extract the order bytes, validate them as XML and set NomFichier, then hand the bytes to
    ''' Controle_et_Decoupage_CFONB, whose result becomes the return value. Otherwise the method
    ''' returns the isValidResponse code and leaves the first segment and NumSegmentsTotal on the
    ''' object.
    ''' </summary>
    Public Function HTD(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim MyInteger As Integer = 0
        Dim MyEbicsRequest As New ebicsRequest
        Dim MyEbicsResponse As String
        Dim MyString As String

#Region "Request"

#Region "Generation de la requete"
        With MyEbicsRequest.header
            .authenticate = True
            .mutable.TransactionPhase = TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = Date.Now
            .static.Product.InstituteID = "EDITEUR EXEMPLE"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"
            .static.OrderDetails.OrderType = OrderTType.HTD
            .static.OrderDetails.GenericOrderParams = New GenericOrderParams
            .static.OrderDetails.OrderAttribute = OrderAttributeType.DZHNN
            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            .static.BankPubKeyDigests = Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)
            .static.SecurityMedium = "0000"
        End With
        MyEbicsRequest.body = New ebicsRequestbody
        MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)
#End Region

#Region "Verification XML"
        MyString = ""
        MyString = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))
#End Region

#Region "Verification & Envoi"
        'Envoyer la requete

        MyEbicsResponse = ""

        MyInteger = Verificate_And_Send(MyString, MyCLSTeletransmissionEBICS, MyEbicsResponse)

        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, MyEbicsResponse)
#End Region

#End Region

#Region "Response"
        'Verifer la reponse
        MyInteger = isValidResponse(MyEbicsResponse, MyCLSTeletransmissionEBICS, MyEbicsRequest)

        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, "")

        Dim MyEbicsFinalResponse As New ebicsResponse

        ' The instance method Deserialize builds the response from the raw text; the empty
        ' instance from the line above is discarded.
        MyEbicsFinalResponse = MyEbicsFinalResponse.Deserialize(MyEbicsResponse)
        ' The segment total announced in the response header is kept on the session alongside
        ' TabSegments.
        MyCLSTeletransmissionEBICS.NumSegmentsTotal = MyEbicsFinalResponse.header.static.NumSegments

        ' Add appends to whatever TabSegments already holds; nothing in this method clears it
        ' first.
        MyCLSTeletransmissionEBICS.TabSegments.Add(MyEbicsFinalResponse.body.DataTransfer.OrderData.Value)
        MyCLSTeletransmissionEBICS.TransactionKey = MyEbicsFinalResponse.body.DataTransfer.DataEncryptionInfo.TransactionKey

        'on continue a telecharger les segments restants
        If MyEbicsFinalResponse.header.mutable.SegmentNumber.lastSegment = True Then

            ' Reached only when the first response carries lastSegment = True; with more segments
            ' this method fetches none of them and skips extraction. Extraction_Order_Data
            ' receives the session after TabSegments and TransactionKey were set above.
            Dim MyXmlFile() As Byte = Extraction_Order_Data(MyCLSTeletransmissionEBICS)
            Dim StrContenu As String = System.Text.Encoding.UTF8.GetString(MyXmlFile)

            'Verification XML
            MyInteger = isValidXML(StrContenu, Global_CLSTeletransmissionEBICS.Liste_Erreurs)

            If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger)

            ' For example, HostId "BANK1" and PartnerId "P01" give
            ' <StartupPath>\key\BANK1-P01.htd. The name is only stored in NomFichier before the
            ' call below; no file is written in this method.
            Dim mypath As String = Application.StartupPath & "\key\" & MyCLSTeletransmissionEBICS.Serveur.HostId & "-" & MyCLSTeletransmissionEBICS.Client.PartnerId & ".htd"

            MyCLSTeletransmissionEBICS.NomFichier = mypath

            ' Controle_et_Decoupage_CFONB receives the raw bytes, not the decoded string, and its
            ' result replaces the XML-check code as the return value.
            MyInteger = Controle_et_Decoupage_CFONB(MyCLSTeletransmissionEBICS, MyXmlFile)

        End If

#End Region

        'Insertion de l'user
        Dim mysqlstr As String
        ' Same profile update as HPD; it runs whether or not the order data was extracted above.
        mysqlstr = "UPDATE SERV_EBICS_PROFIL SET STATUS = '" & "OK" & "' WHERE USERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim MyCpt As Integer = 0
        If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            MyCpt = TurboDLL.BaseDeDonnees.ExecuterRequete(mysqlstr, Acces_Donnees.ListeModule.ModuleTransmission.BDD)
        Else
            MyCpt = General.ExecuterRequete(mysqlstr)
        End If

        Return MyInteger

    End Function

    ''' <summary>
    ''' Same exchange as HTD with order type HKD. The extracted bytes are validated as XML and
    ''' passed to Controle_et_Decoupage_CFONB with a NomFichier ending in .hkd.
    ''' </summary>
    Public Function HKD(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim MyInteger As Integer = 0
        Dim MyEbicsRequest As New ebicsRequest
        Dim MyEbicsResponse As String
        Dim MyString As String

#Region "Request"

#Region "Generation de la requete"
        With MyEbicsRequest.header
            .authenticate = True
            .mutable.TransactionPhase = TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = Date.Now
            .static.Product.InstituteID = "EDITEUR EXEMPLE"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"
            .static.OrderDetails.OrderType = OrderTType.HKD
            .static.OrderDetails.GenericOrderParams = New GenericOrderParams
            .static.OrderDetails.OrderAttribute = OrderAttributeType.DZHNN
            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            .static.BankPubKeyDigests = Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)
            .static.SecurityMedium = "0000"
        End With
        MyEbicsRequest.body = New ebicsRequestbody
        MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)
#End Region

#Region "Verification XML"
        MyString = ""
        MyString = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))
#End Region

#Region "Verification & Envoi"
        'Envoyer la requete

        MyEbicsResponse = ""

        MyInteger = Verificate_And_Send(MyString, MyCLSTeletransmissionEBICS, MyEbicsResponse)

        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, MyEbicsResponse)
#End Region

#End Region

#Region "Response"
        'Verifer la reponse
        MyInteger = isValidResponse(MyEbicsResponse, MyCLSTeletransmissionEBICS, MyEbicsRequest)

        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, "")

        Dim MyEbicsFinalResponse As New ebicsResponse

        MyEbicsFinalResponse = MyEbicsFinalResponse.Deserialize(MyEbicsResponse)
        MyCLSTeletransmissionEBICS.NumSegmentsTotal = MyEbicsFinalResponse.header.static.NumSegments

        MyCLSTeletransmissionEBICS.TabSegments.Add(MyEbicsFinalResponse.body.DataTransfer.OrderData.Value)
        MyCLSTeletransmissionEBICS.TransactionKey = MyEbicsFinalResponse.body.DataTransfer.DataEncryptionInfo.TransactionKey

        'on continue a telecharger les segments restants
        If MyEbicsFinalResponse.header.mutable.SegmentNumber.lastSegment = True Then

            Dim MyXmlFile() As Byte = Extraction_Order_Data(MyCLSTeletransmissionEBICS)
            Dim StrContenu As String = System.Text.Encoding.UTF8.GetString(MyXmlFile)

            'Verification XML
            MyInteger = isValidXML(StrContenu, Global_CLSTeletransmissionEBICS.Liste_Erreurs)

            If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger)

            ' For example, HostId "BANK1" and PartnerId "P01" give
            ' <StartupPath>\key\BANK1-P01.hkd. It is set before the call below, because
            ' Controle_et_Decoupage_CFONB receives the session object that carries it.
            Dim mypath As String = Application.StartupPath & "\key\" & MyCLSTeletransmissionEBICS.Serveur.HostId & "-" & MyCLSTeletransmissionEBICS.Client.PartnerId & ".hkd"

            MyCLSTeletransmissionEBICS.NomFichier = mypath

            MyInteger = Controle_et_Decoupage_CFONB(MyCLSTeletransmissionEBICS, MyXmlFile)

        End If

#End Region

        'Insertion de l'user
        Dim mysqlstr As String
        mysqlstr = "UPDATE SERV_EBICS_PROFIL SET STATUS = '" & "OK" & "' WHERE USERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim MyCpt As Integer = 0
        If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            MyCpt = TurboDLL.BaseDeDonnees.ExecuterRequete(mysqlstr, Acces_Donnees.ListeModule.ModuleTransmission.BDD)
        Else
            MyCpt = General.ExecuterRequete(mysqlstr)
        End If

        Return MyInteger

    End Function

    ''' <summary>
    ''' Same exchange as HTD with order type PTK, except that the extracted bytes go to
    ''' Controle_et_Decoupage_CFONB without UTF-8 decoding or an isValidXML check, and the file name
    ''' ends in .ptk.
    ''' </summary>
    Public Function PTK(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim MyInteger As Integer = 0
        Dim MyEbicsRequest As New ebicsRequest
        Dim MyEbicsResponse As String
        Dim MyString As String

#Region "Request"

#Region "Generation de la requete"
        With MyEbicsRequest.header
            .authenticate = True
            .mutable.TransactionPhase = TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = Date.Now
            .static.Product.InstituteID = "EDITEUR EXEMPLE"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"
            .static.OrderDetails.OrderType = OrderTType.PTK
            .static.OrderDetails.GenericOrderParams = New GenericOrderParams
            .static.OrderDetails.OrderAttribute = OrderAttributeType.DZHNN
            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            .static.BankPubKeyDigests = Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)
            .static.SecurityMedium = "0000"
        End With
        MyEbicsRequest.body = New ebicsRequestbody
        MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)
#End Region

#Region "Verification XML"
        MyString = ""
        MyString = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))
#End Region

#Region "Verification & Envoi"
        'Envoyer la requete

        MyEbicsResponse = ""

        MyInteger = Verificate_And_Send(MyString, MyCLSTeletransmissionEBICS, MyEbicsResponse)

        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, MyEbicsResponse)
#End Region

#End Region

#Region "Response"
        'Verifer la reponse
        MyInteger = isValidResponse(MyEbicsResponse, MyCLSTeletransmissionEBICS, MyEbicsRequest)

        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, "")

        Dim MyEbicsFinalResponse As New ebicsResponse

        MyEbicsFinalResponse = MyEbicsFinalResponse.Deserialize(MyEbicsResponse)
        MyCLSTeletransmissionEBICS.NumSegmentsTotal = MyEbicsFinalResponse.header.static.NumSegments

        MyCLSTeletransmissionEBICS.TabSegments.Add(MyEbicsFinalResponse.body.DataTransfer.OrderData.Value)
        MyCLSTeletransmissionEBICS.TransactionKey = MyEbicsFinalResponse.body.DataTransfer.DataEncryptionInfo.TransactionKey

        'on continue a telecharger les segments restants
        If MyEbicsFinalResponse.header.mutable.SegmentNumber.lastSegment = True Then

            Dim MyXmlFile() As Byte = Extraction_Order_Data(MyCLSTeletransmissionEBICS)

            Dim mypath As String = Application.StartupPath & "\key\" & MyCLSTeletransmissionEBICS.Serveur.HostId & "-" & MyCLSTeletransmissionEBICS.Client.PartnerId & ".ptk"

            MyCLSTeletransmissionEBICS.NomFichier = mypath

            MyInteger = Controle_et_Decoupage_CFONB(MyCLSTeletransmissionEBICS, MyXmlFile)

        End If

#End Region

        'Insertion de l'user
        Dim mysqlstr As String
        mysqlstr = "UPDATE SERV_EBICS_PROFIL SET STATUS = '" & "OK" & "' WHERE USERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim MyCpt As Integer = 0
        If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            MyCpt = TurboDLL.BaseDeDonnees.ExecuterRequete(mysqlstr, Acces_Donnees.ListeModule.ModuleTransmission.BDD)
        Else
            MyCpt = General.ExecuterRequete(mysqlstr)
        End If

        ' Returns the Controle_et_Decoupage_CFONB result when the order data was processed;
        ' otherwise returns the isValidResponse code.
        Return MyInteger

    End Function


    ''' <summary>
    ''' Sends an SPR upload that carries a user signature and no order data. After the response
    ''' check, the profile row is marked REVOKED in INI, HIA and STATUS, its password is emptied and
    ''' its three X.509 certificate columns are set to NULL. The body is built before the header and
    ''' authentication signature, so the signature data exists when the whole request is signed.
    ''' </summary>
    Public Function SPR(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
        Dim MyEbicsRequest As New ebicsRequest
        Dim MyInteger As Integer = 0

        'spr est signée
        Dim MyByteSign() As Byte
        Dim StrContenuByte() As Byte

        ' The signed content is a single space encoded as UTF-8 (one byte), matching the zero
        ' order-data segments announced in the header.
        Dim StrContenu() As Byte = System.Text.Encoding.UTF8.GetBytes(" ")
        MyByteSign = Generate_Signature(StrContenu, MyCLSTeletransmissionEBICS)

        ' The encryption-key digest is declared as version E002 with the SHA-256 algorithm URI.
        ' Its value comes from ZaldaLix_GenerateBankPubKeyDigest with the "Encr" selector.
        MyEbicsRequest.body.DataTransfer.DataEncryptionInfo.authenticate = True
        MyEbicsRequest.body.DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Version = "E002"
        MyEbicsRequest.body.DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"
        MyEbicsRequest.body.DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyCLSTeletransmissionEBICS, "Encr")

        ' Pairs the signature with the partner, user and signature version from the client
        ' profile. UserSignatureData holds a collection of these, here with one entry.
        Dim MyOrderSignatureData As New OrderSignatureData
        MyOrderSignatureData.SignatureValue = MyByteSign
        MyOrderSignatureData.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
        MyOrderSignatureData.UserID = MyCLSTeletransmissionEBICS.Client.UserId
        MyOrderSignatureData.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature

        Dim MyUserSignatureData As New UserSignatureData
        MyUserSignatureData.OrderSignatureDataCollection.Add(MyOrderSignatureData)

        ' The user-signature document is serialised to XML, then to UTF-8 bytes, before
        ' Generate_OrderData prepares it for transport.
        Dim StrXmlUserSignature As String = SerializeObjectToXML(MyUserSignatureData, GetType(UserSignatureData))

        StrContenuByte = System.Text.Encoding.UTF8.GetBytes(StrXmlUserSignature)

        'Traitement Order Data
        Dim MyEBICSOrderData As ClsEBICSOrderData

        ' Generate_OrderData returns a transaction key and segments. The key goes into
        ' DataEncryptionInfo and index 0 is read for SignatureData, so the generated data needs at
        ' least one segment.
        MyEBICSOrderData = Generate_OrderData(StrContenuByte, MyCLSTeletransmissionEBICS)
        MyEbicsRequest.body.DataTransfer.DataEncryptionInfo.TransactionKey = MyEBICSOrderData.TransactionKey
        MyEbicsRequest.body.DataTransfer.SignatureData.authenticate = True
        MyEbicsRequest.body.DataTransfer.SignatureData.Value = MyEBICSOrderData.TabSegments(0) 'Générer la signature utilisateur au format xml

#Region "Request"

#Region "Generation de la requete"
        With MyEbicsRequest.header
            .authenticate = True
            .mutable.TransactionPhase = TransactionPhaseType.Initialisation
            .mutable.SegmentNumber = Nothing
            .static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
            .static.Timestamp = Date.Now
            .static.Product.InstituteID = "EDITEUR EXEMPLE"
            .static.Product.Language = "FR"
            .static.Product.Value = "SUITE ENTREPRISE"
            .static.OrderDetails.OrderType = OrderTType.SPR
            .static.OrderDetails.StandardOrderParams = New StandardOrderParams
            ' UZHNN here, against DZHNN in the download orders. The session OrderId is also set,
            ' which none of HPD, HTD, HKD or PTK do.
            .static.OrderDetails.OrderAttribute = OrderAttributeType.UZHNN
            .static.OrderDetails.OrderID = MyCLSTeletransmissionEBICS.OrderId
            .static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
            .static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
            .static.UserID = MyCLSTeletransmissionEBICS.Client.UserId
            .static.BankPubKeyDigests = Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)
            .static.SecurityMedium = "0000"
            ' Zero segments are announced: the request carries signature data only, and this
            ' method sends no further request.
            .static.NumSegments = CStr(0)
        End With

#End Region
        ' Signed only now, after the body (signature data and transaction key) and the complete
        ' header are set, so the signature is computed from the finished request.
        MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)

#Region "Verification XML"
        Dim MyString As String
        MyString = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))
#End Region

#Region "Verification & Envoi"
        'Envoyer la requete
        Dim MyEbicsResponse As String = ""

        MyInteger = Verificate_And_Send(MyString, MyCLSTeletransmissionEBICS, MyEbicsResponse)
        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, MyEbicsResponse)
#End Region
#End Region

#Region " Response "
        'Verifer la reponse
        MyInteger = isValidResponse(MyEbicsResponse, MyCLSTeletransmissionEBICS, MyEbicsRequest)

        ' The response is only checked here; nothing from it is deserialised or stored.
        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger)

#End Region

        Dim mysqlstr As String
        mysqlstr = "UPDATE SERV_EBICS_PROFIL SET INI = '" & "REVOKED" & "', STATUS = '" & "REVOKED" & "', MOT_DE_PASSE = '" & "" & "', CERT_AUTH_X509 = NULL, CERT_ENCR_X509 = NULL, CERT_SIGN_X509 = NULL, HIA = '" & "REVOKED" & "' WHERE USERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.UserId) & "' AND PARTNERID ='" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Client.PartnerId) & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "');"

        Dim MyCpt As Integer = 0
        If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
            MyCpt = TurboDLL.BaseDeDonnees.ExecuterRequete(mysqlstr, Acces_Donnees.ListeModule.ModuleTransmission.BDD)
        Else
            MyCpt = General.ExecuterRequete(mysqlstr)
        End If

        Return MyInteger

    End Function

#End Region
#Region "Rule 6"

    ''' <summary>
    ''' Asks the host which EBICS protocol versions it supports, using a request that holds only the
    ''' HostID. The request is serialised by SerializeObjectToXMLH000 and carries no nonce or
    ''' authentication signature. The returned VersionNumber list decides compatibility: 02.40,
    ''' 02.41 or 02.42 under H003 count as 2.4, and 03.00 under H005 counts as both 2.4 and 3.0. The
    ''' outcome is written to SERV_EBICS.HEV and shown through Communication.MyNotification.
    ''' </summary>
    Public Function HEV(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

        Dim True_Boolean As Boolean = True
        Dim MyInteger As Integer = 0
        Dim MyHEVRequest As New ebicsHEVRequest
        MyHEVRequest.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
        Dim MyString As String

#Region "Request"
        MyString = SerializeObjectToXMLH000(MyHEVRequest, GetType(ebicsHEVRequest))
#End Region

        Dim isCompatible30 As Boolean = False

#Region "Verification & Envoi"
        Dim MyReponse As String = ""
        MyInteger = Verificate_And_Send(MyString, MyCLSTeletransmissionEBICS, MyReponse)
        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, MyReponse)
#End Region
#Region " Response "
        'Verifer la reponse
        MyInteger = isValidResponse(MyReponse, MyCLSTeletransmissionEBICS, MyHEVRequest)
        If MyInteger <> 0 Then GestionExceptionEBICS(MyInteger, "")

        Dim MyHEVResponse As New ebicsHEVResponse

        ' Uses the shared deserialiser, which returns Nothing when the reply is not valid for
        ' ebicsHEVResponse.
        MyHEVResponse = DeserializeXMLToObject(MyReponse, GetType(ebicsHEVResponse))

        Dim isCompatible24 As Boolean = False
        Dim MyVersionNumber As VersionNumber

        'Check version 2.4
        For Each MyVersionNumber In MyHEVResponse.VersionNumberCollection
            ' InStr returns the 1-based position of the substring, or 0, so each test is a
            ' containment check. For example, "H003" with "02.41" sets isCompatible24, while
            ' "H004" with "02.50" sets nothing. One match is enough, and later entries never reset
            ' a flag.
            If MyVersionNumber.ProtocolVersion = "H003" AndAlso InStr(MyVersionNumber.Value, "02.40") > 0 Then
                isCompatible24 = True
            End If
            If MyVersionNumber.ProtocolVersion = "H003" AndAlso InStr(MyVersionNumber.Value, "02.41") > 0 Then
                isCompatible24 = True
            End If
            If MyVersionNumber.ProtocolVersion = "H003" AndAlso InStr(MyVersionNumber.Value, "02.42") > 0 Then
                isCompatible24 = True
            End If
            ' An H005 entry containing "03.00" sets both flags, so a host that lists only 3.0
            ' still takes the OK branch below.
            If MyVersionNumber.ProtocolVersion = "H005" AndAlso InStr(MyVersionNumber.Value, "03.00") > 0 Then
                isCompatible24 = True
                isCompatible30 = True
            End If
        Next

        ' Reached only when no entry matched. The server row is marked incompatible, the message
        ' is shown, and the same text is passed to GestionExceptionEBICS with code 10000.
        If Not isCompatible24 Then

            'Insertion de l'user
            Dim mysqlstr As String = "UPDATE SERV_EBICS SET HEV = '" & "NOT COMPATIBLE WITH 2.4 NOR 3.0" & "' WHERE HOSTID = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "';"


            Dim MyCpt As Integer = 0
            If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
                MyCpt = TurboDLL.BaseDeDonnees.ExecuterRequete(mysqlstr, Acces_Donnees.ListeModule.ModuleTransmission.BDD)
            Else
                MyCpt = General.ExecuterRequete(mysqlstr)
            End If

            Dim MessageCompatibilite As String = "Ce serveur n'est compatible aucune des deux versions 2.4 et 3.0 du protocole EBICS"

            Communication.MyNotification(0, 10002, 0, MessageCompatibilite)

            GestionExceptionEBICS(10000, MessageCompatibilite)
        Else
            ' isCompatible24 is already True in this Else branch, so the OK update and
            ' notification run whenever any version matched.
            If isCompatible24 = True_Boolean Then
                'Insertion de l'user
                Dim mysqlstr As String

                ' The literal spans several lines, so the SQL text contains line breaks and
                ' indentation; SQL treats these as whitespace before the HEV assignment is
                ' appended.
                mysqlstr = "
                        UPDATE 
                            SERV_EBICS SET "

                mysqlstr = mysqlstr & "HEV = '" & "OK" & "' WHERE HOSTID = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.HostId) & "' AND URL = '" & EchapperTexteSql(MyCLSTeletransmissionEBICS.Serveur.URL) & "';"

                Dim MyCpt As Integer = 0
                If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
                    MyCpt = TurboDLL.BaseDeDonnees.ExecuterRequete(mysqlstr, Acces_Donnees.ListeModule.ModuleTransmission.BDD)
                Else
                    MyCpt = General.ExecuterRequete(mysqlstr)
                End If

                Dim MessageCompatibilite As String = String.Empty

                ' isCompatible30 is set only by an H005 entry containing 03.00; without one, the
                ' message reports 2.4.
                If isCompatible30 Then
                    MessageCompatibilite = "Serveur compatible avec la version 3.0 du protocole EBICS"
                Else
                    MessageCompatibilite = "Serveur compatible avec la version 2.4 du protocole EBICS"
                End If

                Communication.MyNotification(0, 10002, 0, MessageCompatibilite)
            End If
        End If

#End Region

        ' Returns the isValidResponse code; the compatibility outcome is reported through the
        ' database and the notification, not through the return value.
        Return MyInteger
    End Function

#End Region
#End Region
#End Region

#Region "Serialisation / Deserialisation"


    ''' <summary>
    ''' Returns Nothing when deserialisation fails. The exception message and stack trace are logged
    ''' and written to the debug output instead of being rethrown, so callers receive Nothing rather
    ''' than an exception.
    ''' </summary>
    Public Function DeserializeXMLToObject(ByVal input As String, ByVal type As System.Type) As Object
        Dim output As Object = Nothing
        Dim oXmlSerializer As XmlSerializer = New XmlSerializer(type)

        Try
            Dim MyXmlReader As New XmlTextReader(New StringReader(input))
            ' With no resolver set, the reader does not fetch external resources, such as DTDs or
            ' entities, that the input refers to.
            MyXmlReader.XmlResolver = Nothing
            output = oXmlSerializer.Deserialize(MyXmlReader)
        Catch ex As Exception
            GestionLogs.Ecrit_Log_Exception(ex.Message & ex.StackTrace)
            Debug.WriteLine(ex.Message)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Serialises into a UTF-8 memory stream with ds and xsi prefixes and indented layout, then
    ''' reads the stream back as a string. If serialisation throws, output is never assigned and
    ''' String.Empty is returned; the Finally block closes the streams and the writer either way.
    ''' </summary>
    Public Function SerializeObjectToXML(ByVal input As Object, ByVal type As System.Type) As String
        Dim output As String = String.Empty

        Dim Mymemstr As New MemoryStream()
        ' Writing to a byte stream with Encoding.UTF8 makes the XML declaration name utf-8; the
        ' bytes are decoded back into a string below.
        Dim xmlTextWriter As New XmlTextWriter(Mymemstr, Encoding.UTF8)

        'with indentations
        xmlTextWriter.Formatting = Formatting.Indented

        Dim x As New XmlSerializerNamespaces()

        ' Registers ds for the XML-signature namespace and xsi for schema-instance, so elements in
        ' those namespaces carry these prefixes instead of generated ones.
        x.Add("ds", "http://www.w3.org/2000/09/xmldsig#")
        x.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")

        Dim sw As StringWriter = New StringWriter()
        Try
            Dim xmlSerializer As XmlSerializer = New XmlSerializer(type)
            xmlSerializer.Serialize(xmlTextWriter, input, x)
            ' Mise à jour du fichier de sortie
            xmlTextWriter.Flush()

            ' The Flush just above pushes the writer's buffered output into the stream. The
            ' position is then rewound to 0, because writing left it at the end, where ReadToEnd
            ' would return nothing.
            Mymemstr.Seek(0, SeekOrigin.Begin)
            ' If the writer emitted a UTF-8 byte-order mark, StreamReader detects and drops it, so
            ' it does not appear as a character in the returned string.
            Dim MyStreamreader As New StreamReader(Mymemstr, System.Text.Encoding.UTF8)

            output = MyStreamreader.ReadToEnd()

        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        Finally
            sw.Close()
            Mymemstr.Close()
            xmlTextWriter.Close()
        End Try
        Return output
    End Function
#End Region

    ''' <summary>
    ''' Doubles every apostrophe so a value can sit inside a single-quoted SQL literal; for example,
    ''' l'user becomes l''user.
    ''' </summary>
    Private Function EchapperTexteSql(ByVal Valeur As String) As String
        Return Replace(Valeur, "'", "''")
    End Function

End Module
