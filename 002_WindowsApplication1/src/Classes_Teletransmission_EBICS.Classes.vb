' Builds the bank side of an EBICS connection from HPB key data, and holds the plain settings an
' order, a password and a certificate profile need. Key data comes either from a stored Base64
' column, from a fresh HPB exchange written to a key file, or from an XML string the caller passes
' in. Both the H004 and H005 response layouts are supported, each with a fallback to the other.
' EasyHttp.Send posts a request body and returns the reply through a ByRef string, with an error
' code as its result. XmlSchemaEBICSvalidation validates a document against a shared
' GlobalSchemaEBICS set that is built once and reused across calls.
Option Explicit On
Option Strict Off
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Imports TurboDLL
Imports Xceed.Ftp
Imports System.Net

Partial Module Classes_Teletransmission_EBICS 'module dans des namespaces pour éviter le conflit avec Classes_teletransmission.vb

    Partial Public Class CLSEBICSBank

        ''' <summary>
        ''' Constructeur initialisant une connexion à une banque avec les informations
        ''' renvoyées par la banque "HPB"
        ''' </summary>
        ''' <param name="_HostId">Host ID de la banque</param>
        ''' <param name="_URL">URL de la banque</param>
        ''' <param name="OrderType">Order Type du message de requête</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal _HostId As String, ByVal _URL As String, ByVal OrderType As OrderTType,
                        Optional ByVal isEBICS3 As Boolean = False)

            HostId = _HostId
            URL = _URL

            ' The key-management orders HPB, HEV, INI and HIA leave X509Auth, X509Encr and the
            ' versions unset; only HostId and URL are filled for them.
            Select Case OrderType
                Case OrderTType.HPB, OrderTType.HEV, OrderTType.INI, OrderTType.HIA
                    'on fait rien car leurs données ne sont pas chiffrées pour la banque

                Case Else

                    Dim strhpb As String = ""


                    ' Single quotes are doubled so the URL and host ID can sit inside the SQL
                    ' literals; the row is matched on both columns together.
                    Dim querystring As String = "SELECT HPB FROM SERV_EBICS WHERE URL ='" & Replace(URL, "'", "''") & "' AND HOSTID ='" & Replace(HostId, "'", "''") & "';"
                    Dim DtResult As DataTable = RecupererDonneesBase(querystring, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule(), True, Nothing, -1, Nothing, Nothing)

                    ' A missing row, a DBNull value or an empty string all lead to a new HPB
                    ' download instead of the stored key data.
                    If Not (DtResult IsNot Nothing AndAlso DtResult.Rows.Count <> 0 AndAlso Not IsDBNull(DtResult.Rows(0).Item("HPB"))) OrElse DtResult.Rows(0).Item("HPB") = "" Then
                        GestionExceptionEBICS(99999, "EBICS_BANK_PUBKEY_UPDATE_REQUIRED")
                        ' A separate bank object and order are built from the parameterless
                        ' constructor, so that HPB itself can run without needing the keys being
                        ' fetched here; the client comes from Global_CLSTeletransmissionEBICS.
                        Dim cls As New CLSEBICSBank
                        cls.HostId = HostId
                        cls.URL = URL
                        Dim EBICS As New CLSTeletransmissionEBICS
                        EBICS.Serveur = cls
                        EBICS.Client = Global_CLSTeletransmissionEBICS.Client
                        EBICS.OrderType = OrderTType.HPB


                        ' A nonzero return code is passed with its crToString text to
                        ' GestionExceptionEBICS; the key file below is read after that call.
                        Dim crHPB As Integer = HPB(EBICS)
                        If crHPB <> 0 Then
                            GestionExceptionEBICS(crHPB, "Erreur lors de la récupération des certificats du serveur bancaire. " + crToString(crHPB))
                        End If

                        Dim StrCheminFichier As String
                        Dim strstreamteletransmission As String

                        ' The HPB exchange leaves its XML in the key folder under the startup
                        ' path, e.g. host ID "BANKX" gives StartupPath\key\BANKX.HPB.
                        StrCheminFichier = Application.StartupPath & "\key\" & HostId & ".HPB"
                        strstreamteletransmission = System.IO.File.ReadAllText(StrCheminFichier)
                        strhpb = strstreamteletransmission
                    Else

                        ' The stored column holds the HPB XML as Base64 of its UTF-8 bytes, so it
                        ' is decoded back to the same text the file path yields.
                        strhpb = System.Text.Encoding.UTF8.GetString(FromBase64(CStr(DtResult.Rows(0).Item("HPB"))))
                    End If

                    ' In EBICS 3 mode the H005 layout is tried first; the H004 layout is used only
                    ' when that deserialization returns Nothing.
                    If isEBICS3 Then
                        Dim ResponseObject As New EBICS_H005_keymgmt_response.HPBResponseOrderDataType

                        ResponseObject = DeserializeXMLToObject(strhpb, GetType(EBICS_H005_keymgmt_response.HPBResponseOrderDataType))

                        If ResponseObject IsNot Nothing Then
                            ' X509Data in H005 is a choice list: ItemsElementName(I) names the
                            ' kind of Items(I), and only the first X509Certificate entry is kept
                            ' as raw certificate bytes.
                            For I As Integer = 0 To ResponseObject.AuthenticationPubKeyInfo.X509Data.Items.Length - 1
                                Dim itype = ResponseObject.AuthenticationPubKeyInfo.X509Data.ItemsElementName(I)
                                If itype.Equals(EBICS_H005_keymgmt_response.ItemsChoiceType.X509Certificate) Then
                                    X509Auth = New X509Data
                                    X509Auth.X509Certificate = CType(ResponseObject.AuthenticationPubKeyInfo.X509Data.Items(I), Byte())
                                    Exit For
                                End If
                            Next

                            For I As Integer = 0 To ResponseObject.EncryptionPubKeyInfo.X509Data.Items.Length - 1
                                Dim itype = ResponseObject.EncryptionPubKeyInfo.X509Data.ItemsElementName(I)
                                If itype.Equals(EBICS_H005_keymgmt_response.ItemsChoiceType.X509Certificate) Then
                                    X509Encr = New X509Data
                                    X509Encr.X509Certificate = CType(ResponseObject.EncryptionPubKeyInfo.X509Data.Items(I), Byte())
                                    Exit For
                                End If
                            Next

                            ' The version strings are copied as received and are read together
                            ' with the certificates when the bank keys are used.
                            AuthentificationVersion = ResponseObject.AuthenticationPubKeyInfo.AuthenticationVersion
                            EncryptionVersion = ResponseObject.EncryptionPubKeyInfo.EncryptionVersion
                        Else
                            ' Reached when the H005 deserialization gives Nothing, so the same
                            ' text is re-read as an H004 HPBResponseOrderData.
                            Dim ResponseObjectH004 = New HPBResponseOrderData
                            ResponseObjectH004 = DeserializeXMLToObject(strhpb, GetType(HPBResponseOrderData))

                            X509Auth = ResponseObjectH004.AuthenticationPubKeyInfo.X509Data
                            X509Encr = ResponseObjectH004.EncryptionPubKeyInfo.X509Data
                            AuthentificationVersion = ResponseObjectH004.AuthenticationPubKeyInfo.AuthenticationVersion
                            EncryptionVersion = ResponseObjectH004.EncryptionPubKeyInfo.EncryptionVersion
                        End If
                    Else
                        ' Outside EBICS 3 mode the H004 layout is tried first, and any exception,
                        ' including one from a null response object, switches to the H005 parse
                        ' below.
                        Try

                            Dim ResponseObject = New HPBResponseOrderData
                            ResponseObject = DeserializeXMLToObject(strhpb, GetType(HPBResponseOrderData))

                            X509Auth = ResponseObject.AuthenticationPubKeyInfo.X509Data
                            X509Encr = ResponseObject.EncryptionPubKeyInfo.X509Data
                            AuthentificationVersion = ResponseObject.AuthenticationPubKeyInfo.AuthenticationVersion
                            EncryptionVersion = ResponseObject.EncryptionPubKeyInfo.EncryptionVersion

                        Catch ex As Exception

                            ' If this parse also gives Nothing, the certificate fields keep
                            ' whatever they held before.
                            Dim ResponseObject As New EBICS_H005_keymgmt_response.HPBResponseOrderDataType
                            ResponseObject = DeserializeXMLToObject(strhpb, GetType(EBICS_H005_keymgmt_response.HPBResponseOrderDataType))
                            If ResponseObject IsNot Nothing Then
                                For I As Integer = 0 To ResponseObject.AuthenticationPubKeyInfo.X509Data.Items.Length - 1
                                    Dim itype = ResponseObject.AuthenticationPubKeyInfo.X509Data.ItemsElementName(I)
                                    If itype.Equals(EBICS_H005_keymgmt_response.ItemsChoiceType.X509Certificate) Then
                                        X509Auth = New X509Data
                                        X509Auth.X509Certificate = CType(ResponseObject.AuthenticationPubKeyInfo.X509Data.Items(I), Byte())
                                        Exit For
                                    End If
                                Next

                                For I As Integer = 0 To ResponseObject.EncryptionPubKeyInfo.X509Data.Items.Length - 1
                                    Dim itype = ResponseObject.EncryptionPubKeyInfo.X509Data.ItemsElementName(I)
                                    If itype.Equals(EBICS_H005_keymgmt_response.ItemsChoiceType.X509Certificate) Then
                                        X509Encr = New X509Data
                                        X509Encr.X509Certificate = CType(ResponseObject.EncryptionPubKeyInfo.X509Data.Items(I), Byte())
                                        Exit For
                                    End If
                                Next

                                AuthentificationVersion = ResponseObject.AuthenticationPubKeyInfo.AuthenticationVersion
                                EncryptionVersion = ResponseObject.EncryptionPubKeyInfo.EncryptionVersion
                            End If
                        End Try
                    End If
            End Select


        End Sub

        ''' <summary>
        ''' Constructeur initialisant une connexion à une banque avec les informations
        ''' renvoyées par la banque "HPB"
        ''' </summary>
        ''' <param name="_HostId">Host ID de la banque</param>
        ''' <param name="_URL">URL de la banque</param>
        ''' <param name="StrHPB">Fichier requete HPB(format XML) du traitement de teletransmission</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal _HostId As String, ByVal _URL As String, ByVal StrHPB As String, Optional ByVal isEBICS3 As Boolean = False)

            HostId = _HostId
            URL = _URL

            ' This constructor touches neither the database nor the network. The XML passed in is
            ' parsed only in the layout chosen by isEBICS3, with no fallback to the other one.
            If isEBICS3 Then


                Dim ResponseObject As New EBICS_H005_keymgmt_response.HPBResponseOrderDataType

                ResponseObject = DeserializeXMLToObject(StrHPB, GetType(EBICS_H005_keymgmt_response.HPBResponseOrderDataType))

                ' A Nothing result leaves X509Auth, X509Encr and both versions unset instead of
                ' raising an error.
                If ResponseObject IsNot Nothing Then
                    For I As Integer = 0 To ResponseObject.AuthenticationPubKeyInfo.X509Data.Items.Length - 1
                        Dim itype = ResponseObject.AuthenticationPubKeyInfo.X509Data.ItemsElementName(I)
                        If itype.Equals(EBICS_H005_keymgmt_response.ItemsChoiceType.X509Certificate) Then
                            X509Auth = New X509Data
                            X509Auth.X509Certificate = CType(ResponseObject.AuthenticationPubKeyInfo.X509Data.Items(I), Byte())
                            Exit For
                        End If
                    Next

                    For I As Integer = 0 To ResponseObject.EncryptionPubKeyInfo.X509Data.Items.Length - 1
                        Dim itype = ResponseObject.EncryptionPubKeyInfo.X509Data.ItemsElementName(I)
                        If itype.Equals(EBICS_H005_keymgmt_response.ItemsChoiceType.X509Certificate) Then
                            X509Encr = New X509Data
                            X509Encr.X509Certificate = CType(ResponseObject.EncryptionPubKeyInfo.X509Data.Items(I), Byte())
                            Exit For
                        End If
                    Next

                    AuthentificationVersion = ResponseObject.AuthenticationPubKeyInfo.AuthenticationVersion
                    EncryptionVersion = ResponseObject.EncryptionPubKeyInfo.EncryptionVersion
                End If
            Else

                ' An exception here, for instance on XML that is not in the H004 layout, goes
                ' straight to the caller.
                Dim ResponseObject = New HPBResponseOrderData
                ResponseObject = DeserializeXMLToObject(StrHPB, GetType(HPBResponseOrderData))

                X509Auth = ResponseObject.AuthenticationPubKeyInfo.X509Data
                X509Encr = ResponseObject.EncryptionPubKeyInfo.X509Data
                AuthentificationVersion = ResponseObject.AuthenticationPubKeyInfo.AuthenticationVersion
                EncryptionVersion = ResponseObject.EncryptionPubKeyInfo.EncryptionVersion
            End If

        End Sub

    End Class

    ''' <summary>
    ''' Holds the parameters of one EBICS order: bank and subscriber identities, order details, and
    ''' the current and _new certificate configuration strings side by side.
    ''' </summary>
    Public Class CLSEBICS

        Public HostId As String
        Public URL As String
        Public Profil As String
        Public PartnerId As String
        Public UserId As String
        Public OrderType As OrderTType
        ''' <summary>
        ''' New orders default to the DZHNN order attribute and to server version "2.4".
        ''' </summary>
        Public OrderAttribute As OrderAttributeType = OrderAttributeType.DZHNN
        Public FileFormat As String
        Public OrderId As String
        Public Liste_Parameter As New List(Of Parameter)
        Public Password As String
        Public ClientNew As CLSEBICSClient

        Public Config_Cert_Auth As String
        Public Config_Cert_Sign As String
        Public Config_Cert_encr As String

        Public Config_Cert_Auth_new As String
        Public Config_Cert_Sign_new As String
        Public Config_Cert_encr_new As String

        Public UseRenew As Boolean = False

        Public Cert_Auth_X509 As String
        Public Cert_Sign_X509 As String
        Public Cert_encr_X509 As String

        Public VersionServeurEBICS As String = "2.4"

    End Class

    Public Class CLSPassword
        Public password As String = ""
        Public profil As String = ""
        Public CertificateConfig As String
        ''' <summary>
        ''' A password entry defaults to the Ancien certificate type, with empty password and
        ''' profile.
        ''' </summary>
        Public type As EnumTypeCertificat = EnumTypeCertificat.Ancien
    End Class

    ''' <summary>
    ''' Sends HTTP requests and reports failure with a numeric code, not an exception; the reply
    ''' text is returned through StrResponse.
    ''' </summary>
    Public Class EasyHttp
        Public Enum HTTPMethod As Short
            HTTP_GET
            HTTP_POST
        End Enum

        ''' <summary>
        ''' Envoi une requete HTTP GET ou POST
        ''' </summary>
        ''' <param name="URL">URL d'envoi</param>
        ''' <param name="PostData">texte à envoyer</param>
        ''' <param name="Method">Type de requete (défaut http POST)</param>
        ''' <param name="ContentType">Type de content (toujours text/xml)</param>
        ''' <returns>Nb d'erreur</returns>
        ''' <remarks></remarks>
        Public Shared Function Send(ByVal URL As String, Optional ByVal PostData As String = "", Optional ByVal Method As HTTPMethod = HTTPMethod.HTTP_POST, Optional ByVal ContentType As String = "", Optional ByRef StrResponse As String = "", Optional ByVal Timeout As Integer = 100000) As String
            ' The function returns "0" when the request succeeds and "90000" after a WebException.
            ' The Integer codes are converted to the String return type.
            Dim request As HttpWebRequest = WebRequest.Create(URL)
            Dim postStream As StreamWriter = Nothing
            Dim responseStream As StreamReader = Nothing
            Dim Nb_Erreurs As Integer = 0

            ' Strips the "HTTP_" prefix from the enum name, so HTTP_POST gives "POST" and HTTP_GET
            ' gives "GET".
            request.Method = Method.ToString().Substring(5)

            ' ContentType is forced to text/xml whatever the caller passed, so the header and
            ' Content-Length below are set on every request.
            ContentType = "text/xml"

            If Method = HTTPMethod.HTTP_POST And Not PostData = "" And ContentType = "" Then
                ContentType = "text/xml"
            End If

            If Not ContentType = "" Then
                request.ContentType = ContentType
                ' Content-Length is the UTF-8 byte count, which matches what the StreamWriter
                ' below writes by default, e.g. "é" counts 2 bytes rather than 1 character.
                request.ContentLength = System.Text.Encoding.UTF8.GetByteCount(PostData)
            End If

            ' The proxy is dropped only when the INI key INTERNET/BYPASSPROXY reads exactly
            ' "TRUE"; the default is "FALSE".
            If General.LireFichierINI(General.IniFile, "INTERNET", "BYPASSPROXY", "FALSE") = "TRUE" Then
                Dim Ecritlog As String = "Bypass Proxy"
                Internet.Ecrit_Log(Ecritlog)
                request.Proxy = Nothing
            End If

            If Method = HTTPMethod.HTTP_POST Then
                Try
                    ' The body must be fully written and the stream closed before GetResponse is
                    ' called, or the request is not complete.
                    postStream = New StreamWriter(request.GetRequestStream())
                    postStream.Write(PostData)

                Catch ex As WebException
                    StrResponse = "Erreur Internet : " + ex.Message + " -- URL : " + URL
                    If Global_CLSTeletransmissionEBICS IsNot Nothing Then
                        Global_CLSTeletransmissionEBICS.Liste_Erreurs = StrResponse
                    End If
                    ' A failure while opening or writing the request stream returns at once. The
                    ' message also goes to the global EBICS error list when that object exists.
                    Return 90000

                Finally
                    ' Closing the writer flushes the buffered body into the request stream,
                    ' including on the early return above.
                    If postStream IsNot Nothing Then
                        postStream.Close()
                    End If
                End Try
            End If

            Dim response As HttpWebResponse = Nothing
            Try
                ' A non-success HTTP status surfaces here as a WebException, so the reply body of
                ' an HTTP error page is not read into StrResponse.
                response = request.GetResponse()
                responseStream = New StreamReader(response.GetResponseStream())

                StrResponse = responseStream.ReadToEnd()
                responseStream.Close()


            Catch ex As WebException
                Dim Ecritlog As String = "Erreur Internet : " & ex.Message & "(code : " & ex.Status & ")"
                Ecrit_Log_Exception(Ecritlog)
                ' The error response is closed so its connection is released; StrResponse then
                ' holds the message and status code instead of the bank reply.
                If ex.Response IsNot Nothing Then ex.Response.Close()
                Nb_Erreurs = 90000
                StrResponse = "Erreur Internet : " & ex.Message & "(code : " & ex.Status & ")"

            Finally
                If responseStream IsNot Nothing Then responseStream.Close()
                If response IsNot Nothing Then response.Close()
            End Try

            ' "0" means a reply was read into StrResponse; a POST write failure has already
            ' returned "90000" above.
            Return Nb_Erreurs


        End Function


    End Class

    Public Class TrustAllCertificatesPolicy
    End Class

    Public Class CLSParamCertificat

        Public Type_Certificat As String
        Public CN As String
        Public SN As String
        Public Provider As String
        Public Path_Certificat As String
        Public Certificate As String
        ''' <summary>
        ''' Initialise les paramètres d'un certificat déclarés ds la conf utilisateur (tbl:OWN_BANK)
        ''' </summary>
        ''' <param name="Liste_Params"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal Liste_Params As String)
            ' Parses a ";"-separated profile string; each segment is tested on its own, and a
            ' later segment overwrites a field set by an earlier one.
            Dim String_Profil As String = Liste_Params
            Dim listeprofil As String() = Strings.Split(String_Profil, ";", , CompareMethod.Binary)
            For Each attribut As String In listeprofil
                If InStr(attribut, "CN=") > 0 Then
                    ' The value is taken from the right by the length minus the prefix length,
                    ' which assumes the prefix starts the segment: "CN=TEST" gives "TEST".
                    Me.CN = Strings.Right(attribut, attribut.Length - "CN=".Length)
                End If
                If InStr(attribut, "SN=") > 0 Then
                    Me.SN = Strings.Right(attribut, attribut.Length - "SN=".Length)
                End If
                If InStr(attribut, "Provider=") > 0 Then
                    Me.Provider = Strings.Right(attribut, attribut.Length - "Provider=".Length)
                    ' The CAPI type is set either by the segment Provider=CAPI or by a bare CAPI
                    ' segment.
                    If Me.Provider = "CAPI" Then
                        Type_Certificat = "CAPI"
                    End If
                End If
                If attribut = "PKCS11" Then
                    Type_Certificat = "PKCS11"
                End If
                If attribut = "PKCS12" Then
                    Type_Certificat = "PKCS12"

                    Path_Certificat = Strings.Split(Liste_Params, ";", , CompareMethod.Binary)(1)

                End If
                If InStr(attribut, "PEM=") > 0 Then
                    Me.Certificate = Strings.Right(attribut, attribut.Length - "PEM=".Length)
                End If
                If attribut = "CAPI" Then
                    Type_Certificat = "CAPI"
                End If

            Next
        End Sub

    End Class

    Public Enum EnumTypeCertificat
        Ancien
        Nouveau
    End Enum

    ''' <summary>
    ''' Collects validation messages and a count across calls; the counters are reset only in the
    ''' constructor, so a reused instance keeps earlier errors.
    ''' </summary>
    Public Class XmlSchemaEBICSvalidation

        ''' <summary>
        ''' Counts warnings as well as errors, so any schema warning makes Validation return False.
        ''' </summary>
        Public ErrorsCount As Integer = 0
        Public Liste_Erreurs_validation As String = ""

        Public Sub New()
            ErrorsCount = 0
            Liste_Erreurs_validation = ""
        End Sub

        ''' <summary>
        ''' Validates a stream against the schema set. PathXSD is used as given, so the default
        ''' "ebics.xsd" is resolved relative to the current directory.
        ''' </summary>
        Public Function Validation(SreamFichier_A_Verifier As StreamReader, Optional PathXSD As String = "ebics.xsd", Optional ByVal URLNameSpace As String = Nothing, Optional dicFilesXSD As Dictionary(Of String, String) = Nothing) As Boolean

            Dim rs As New XmlReaderSettings
            ' DTDs are allowed while the XSD itself is read and are prohibited again before the
            ' instance document is read.
            rs.ProhibitDtd = False
            rs.ValidationType = ValidationType.Schema

            Try
                Dim r As XmlReader = XmlReader.Create(PathXSD, rs)

                ' Lors du premier appel à cette méthode on instancie l'objet GlobalSchemaEBICS qui est partagé
                ' il est réutilisé lors des prochaines validations, ce qui réduit le temps de validation

                If GlobalSchemaEBICS Is Nothing Then
                    ' The shared set is built only on the first call and kept for every later
                    ' validation, whatever PathXSD or namespace those calls pass.
                    GlobalSchemaEBICS = New XmlSchemaSet
                    GlobalSchemaEBICS.Add(URLNameSpace, r)
                    GlobalSchemaEBICS.Compile()
                End If

                If dicFilesXSD IsNot Nothing Then

                    ' A supplied dictionary of namespace to XSD path replaces the shared set, and
                    ' that set stays in use for later calls that pass no dictionary.
                    GlobalSchemaEBICS = New XmlSchemaSet

                    For Each itemDic As KeyValuePair(Of String, String) In dicFilesXSD

                        Dim r2 As XmlReader = XmlReader.Create(itemDic.Value, rs)

                        GlobalSchemaEBICS.Add(itemDic.Key, r2)
                    Next

                    GlobalSchemaEBICS.Compile()

                End If

                rs.Schemas = GlobalSchemaEBICS

                ' The handler is attached to this call's settings only; each message it receives
                ' is added to Liste_Erreurs_validation and ErrorsCount.
                AddHandler rs.ValidationEventHandler, AddressOf Me.SchemaReaderSettingsValidationEventHandler

                rs.ProhibitDtd = True
                ' Reading to the end drives the validation; the messages arrive through the
                ' handler while the loop runs.
                Dim xv As XmlReader = XmlReader.Create(SreamFichier_A_Verifier, rs)
                Do While xv.Read()
                Loop

                If ErrorsCount > 0 Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As Exception
                ' In this overload an exception returns False without adding a message or
                ' incrementing ErrorsCount.
                Return False
            End Try
        End Function

        Public Function Validation(ByVal StringXML As String, Optional PathXSD As String = "ebics.xsd", Optional ByVal URLNameSpace As String = Nothing, Optional dicFilesXSD As Dictionary(Of String, String) = Nothing) As Boolean

            Try

                Dim rs As New XmlReaderSettings
                rs.ProhibitDtd = False
                rs.ValidationType = ValidationType.Schema

                Dim PathFile As String = String.Empty

                ' Only the default name is mapped to the XSD folder under the startup path; any
                ' other value is used as a full or relative path.
                If PathXSD = "ebics.xsd" Then
                    PathFile = Application.StartupPath & "\XSD\" & PathXSD
                Else
                    PathFile = PathXSD
                End If

                Dim r As XmlReader = XmlReader.Create(PathFile, rs)

                ' Lors du premier appel à cette méthode on instancie l'objet GlobalSchemaEBICS qui est partagé
                ' il est réutilisé lors des prochaines validations, ce qui réduit le temps de validation

                If GlobalSchemaEBICS Is Nothing Then
                    GlobalSchemaEBICS = New XmlSchemaSet
                    GlobalSchemaEBICS.Add(URLNameSpace, r)
                    GlobalSchemaEBICS.Compile()
                End If

                If dicFilesXSD IsNot Nothing Then

                    GlobalSchemaEBICS = New XmlSchemaSet

                    For Each itemDic As KeyValuePair(Of String, String) In dicFilesXSD

                        Dim r2 As XmlReader = XmlReader.Create(itemDic.Value, rs)

                        GlobalSchemaEBICS.Add(itemDic.Key, r2)
                    Next

                    GlobalSchemaEBICS.Compile()

                End If

                rs.Schemas = GlobalSchemaEBICS

                AddHandler rs.ValidationEventHandler, AddressOf Me.SchemaReaderSettingsValidationEventHandler

                ' The XML string is read from memory, with DTD processing prohibited on the inner
                ' text reader.
                Dim xtr As New XmlTextReader(New StringReader(StringXML))
                xtr.DtdProcessing = DtdProcessing.Prohibit
                Dim xv As XmlReader = XmlReader.Create(xtr, rs)

                Do While xv.Read()
                Loop

                If ErrorsCount > 0 Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As Exception
                ' An exception, such as malformed XML or a missing XSD file, is recorded like a
                ' validation error so that callers see it in the same list.
                Liste_Erreurs_validation += "XML Validation failed." + vbCrLf + _
                         "Error Message : " + ex.Message + vbCrLf

                ErrorsCount += 1

                Return False
            End Try
        End Function

        Public Sub SchemaReaderSettingsValidationEventHandler(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)

            ' Each message records the line number from the exception carried by the event.
            If e.Severity = XmlSeverityType.Warning Then

                Liste_Erreurs_validation += "WARNING line " & CStr(e.Exception.LineNumber) & " : " & e.Message + vbCrLf

            ElseIf e.Severity = XmlSeverityType.[Error] Then

                Liste_Erreurs_validation += "ERROR line " & CStr(e.Exception.LineNumber) & " : " & e.Message + vbCrLf

            End If

            ' Incremented for every event of either severity, which is why a warning alone makes
            ' Validation return False.
            ErrorsCount += 1

        End Sub

    End Class

End Module
