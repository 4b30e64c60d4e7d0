' Builds, validates, sends and checks EBICS messages, and turns certificate files into X509Data. A
' request object is serialized to XML text and checked against an XSD schema by isValidXML.
' Verificate_And_Send then posts it through OpenURLEBICS, and isValidResponse checks the reply: it
' deserializes it into the response type that fits the order type and server version, then checks
' return codes, the authentication signature and the transaction phase. State is shared through
' the CLSTeletransmissionEBICS instance passed by reference (Liste_Erreurs, cr, TransactionID,
' OrderId) and through module globals such as Global_CLSTeletransmissionEBICS, GblClsZALDALIX,
' IniFile and Interruption_Utilisateur.
Option Explicit On
Option Infer Off

Imports System.Xml.Serialization
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Text

Imports System.Runtime.InteropServices
Imports System.Xml

Imports Xceed.Compression
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports DevExpress.XtraEditors

Partial Module Classes_Teletransmission_EBICS


#Region "SerializeXML"
    ''' <summary>
    ''' Serializes any object of the given type to indented UTF-8 XML text and returns it. The ebics
    ''' and xsi prefixes are declared so the output uses them instead of generated prefixes. If
    ''' serialization throws, the message goes only to debug output and the empty string is
    ''' returned, so callers must treat an empty result as a failure.
    ''' </summary>
    Public Function SerializeObjectToXMLH000(ByVal [input] As Object, ByVal type As System.Type) As String

        Dim Retour As String = String.Empty

        Dim stream1 As New MemoryStream()
        Dim writer As New XmlTextWriter(stream1, System.Text.Encoding.UTF8)
        writer.Formatting = System.Xml.Formatting.Indented

        Dim ns As New XmlSerializerNamespaces()
        ns.Add("ebics", "http://www.ebics.org/H000")
        ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")

        Dim serial As XmlSerializer = New XmlSerializer(type)
        Dim streamWriter As New StringWriter()
        Try
            serial.Serialize(writer, [input], ns)

            ' The writer buffers its output, so it must be flushed before rewinding the stream;
            ' otherwise the reader would see a truncated or empty document.
            writer.Flush()
            stream1.Seek(0, SeekOrigin.Begin)

            ' The reader decodes with the same UTF-8 encoding the writer used to produce the
            ' bytes.
            Dim reader As New StreamReader(stream1, System.Text.Encoding.UTF8)

            Retour = reader.ReadToEnd()
            streamWriter.Close()
            stream1.Close()
            writer.Close()


        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        Finally

        End Try

        Return Retour
    End Function

    ''' <summary>
    ''' Writes the serialized object straight to a file, overwriting any existing file because
    ''' append is False. When blnAddXmldsigNamespaces is True (the default), the ds prefix is mapped
    ''' to the XML digital signature namespace so signature elements come out as ds:. Any failure is
    ''' rethrown as a new exception whose text is a fixed prefix followed by the original message.
    ''' </summary>
    Public Sub SerializeObjectToFileXML(ByVal strPathfichierXMLCible As String, ByRef MyClassXML As Object, ByVal TypeOfMyClassXML As System.Type, Optional ByVal blnAddXmldsigNamespaces As Boolean = True)

        Dim mySerializer As System.Xml.Serialization.XmlSerializer
        Dim myWriter As System.IO.StreamWriter
        Dim namespaces As XmlSerializerNamespaces = New XmlSerializerNamespaces()

        If (blnAddXmldsigNamespaces) Then
            namespaces.Add("ds", "http://www.w3.org/2000/09/xmldsig#")
        End If

        Try
            mySerializer = New XmlSerializer(TypeOfMyClassXML)

            ' Create a StreamWriter WITHOUT BOM
            myWriter = New System.IO.StreamWriter(strPathfichierXMLCible, False, New System.Text.UTF8Encoding(False))

            ' Serialize the classXML and close the TextWriter
            mySerializer.Serialize(myWriter, MyClassXML, namespaces)
            myWriter.Close()

        Catch ex As Exception
            Throw New System.Exception("Erreur Serialize Object To File XML." + vbCrLf + ex.Message)
        Finally
            If myWriter IsNot Nothing Then myWriter.Close()
        End Try

    End Sub

#End Region

#Region "Validation XML"
    ''' <summary>
    ''' Checks an XML string against the schema at PathXSD, which may be backed by the extra schema
    ''' files in dicFilesXSD. It returns 0 when the document is valid and 91010 otherwise. An empty
    ''' string fails at once with the text "Chaine XML Vide". On a schema failure, Liste_Erreurs is
    ''' only overwritten when the validator counted errors; if not, the caller's previous text is
    ''' left unchanged.
    ''' </summary>
    Public Function isValidXML(ByRef strXML As String, ByRef Liste_Erreurs As String, Optional ByVal PathXSD As String = "ebics.xsd", Optional ByVal dicFilesXSD As Dictionary(Of String, String) = Nothing) As Integer
        If strXML = "" Then
            Liste_Erreurs = "Chaine XML Vide"
            Return 91010
        End If
        Dim ErreursEBICS As New XmlSchemaEBICSvalidation

        If Not ErreursEBICS.Validation(strXML, PathXSD, Nothing, dicFilesXSD) Then
            If ErreursEBICS.ErrorsCount > 0 Then
                Liste_Erreurs = ErreursEBICS.Liste_Erreurs_validation
            End If
            Return 91010
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Checks an EBICS reply against the request that produced it. The result is 0 on success, a
    ''' server return code, an authentication result, 991113 for a transaction mismatch, or 61099
    ''' when an exception occurs. The schema result is passed to GestionExceptionEBICS, but it does
    ''' not stop the parsing below; ret is later overwritten.
    ''' </summary>
    Public Function isValidResponse(ByRef strReponseXML As String, _
        ByRef MyCLSEBICS As CLSTeletransmissionEBICS, ByRef Myrequest As Object, Optional ByVal dicFilesXSD As Dictionary(Of String, String) = Nothing) As Integer
        Dim ret As Integer = 0
        ret = isValidXML(strReponseXML, MyCLSEBICS.Liste_Erreurs, "ebics.xsd", dicFilesXSD)
        If ret = 91010 Then
            ' A schema failure of the reply is reported under 991010, which sets it apart from the
            ' 91010 that isValidXML returns for an outgoing request.
            ret = 991010
            GestionExceptionEBICS(ret, "")
        ElseIf ret <> 0 Then
            GestionExceptionEBICS(ret, "")
        End If
        Try

            'RECUPERE UNE ERREUR EBICS OU INCONUE...
            '*****************************************************'
            Dim strVersion As String
            Dim xmlResponse0 As EBICS_H005_keymgmt_response.ebicsKeyManagementResponse
            Dim xmlResponse As ebicsKeyManagementResponse

            Dim strVersion2 As String
            Dim xmlResponse0_2 As EBICS_H005_keymgmt_response.ebicsKeyManagementResponse
            Dim xmlResponse2 As ebicsKeyManagementResponse

            ' The order type picks the response class: key management for HIA, INI and HPB, HEV
            ' for version queries, and ebicsResponse for the transaction orders. Order types not
            ' listed here leave the Select without a Return, so the function ends with the Integer
            ' default 0.
            Select Case MyCLSEBICS.OrderType

                Case OrderTType.HIA, OrderTType.INI

                    strVersion = MyCLSEBICS.Operation.ClsEBICS.VersionServeurEBICS
                    ' A server version of exactly "3.0" selects the H005 classes; any other value
                    ' uses the default-namespace classes, whose checks are otherwise the same.
                    If strVersion = "3.0" Then
                        xmlResponse0 = New EBICS_H005_keymgmt_response.ebicsKeyManagementResponse
                        xmlResponse0 = DirectCast(DeserializeXMLToObject(strReponseXML, GetType(EBICS_H005_keymgmt_response.ebicsKeyManagementResponse)), EBICS_H005_keymgmt_response.ebicsKeyManagementResponse)
                        ' Key management replies must carry exactly "000000" in both the body and
                        ' the header. The code string is converted to Integer on return, so for
                        ' example "091002" comes back as 91002.
                        If xmlResponse0.body.ReturnCode.Value <> "000000" Then
                            Return xmlResponse0.body.ReturnCode.Value
                        End If

                        If xmlResponse0.header.mutable.ReturnCode <> "000000" Then
                            ' The header report text is written to the global instance, not to
                            ' MyCLSEBICS, so callers that read MyCLSEBICS.Liste_Erreurs will not
                            ' see it unless both refer to the same object.
                            Global_CLSTeletransmissionEBICS.Liste_Erreurs = xmlResponse0.header.mutable.ReportText
                            Return xmlResponse0.header.mutable.ReturnCode
                        End If

                        Return 0
                    End If

                    xmlResponse = New ebicsKeyManagementResponse
                    xmlResponse = DirectCast(DeserializeXMLToObject(strReponseXML, GetType(ebicsKeyManagementResponse)), ebicsKeyManagementResponse)
                    If xmlResponse.body.ReturnCode.Value <> "000000" Then
                        Return xmlResponse.body.ReturnCode.Value
                    End If

                    If xmlResponse.header.mutable.ReturnCode <> "000000" Then
                        Global_CLSTeletransmissionEBICS.Liste_Erreurs = xmlResponse.header.mutable.ReportText
                        Return xmlResponse.header.mutable.ReturnCode
                    End If

                    Return 0
                    '********************
                Case OrderTType.HPB

                    strVersion2 = MyCLSEBICS.Operation.ClsEBICS.VersionServeurEBICS
                    If strVersion2 = "3.0" Then
                        xmlResponse0_2 = New EBICS_H005_keymgmt_response.ebicsKeyManagementResponse
                        xmlResponse0_2 = DirectCast(DeserializeXMLToObject(strReponseXML, GetType(EBICS_H005_keymgmt_response.ebicsKeyManagementResponse)), EBICS_H005_keymgmt_response.ebicsKeyManagementResponse)
                        If xmlResponse0_2.body.ReturnCode.Value <> "000000" Then
                            Return xmlResponse0_2.body.ReturnCode.Value
                        End If

                        If xmlResponse0_2.header.mutable.ReturnCode <> "000000" Then
                            Global_CLSTeletransmissionEBICS.Liste_Erreurs = xmlResponse0_2.header.mutable.ReportText
                            Return xmlResponse0_2.header.mutable.ReturnCode
                        End If

                        Return 0
                    End If

                    xmlResponse2 = New ebicsKeyManagementResponse
                    xmlResponse2 = DirectCast(DeserializeXMLToObject(strReponseXML, GetType(ebicsKeyManagementResponse)), ebicsKeyManagementResponse)
                    If xmlResponse2.body.ReturnCode.Value <> "000000" Then
                        Return xmlResponse2.body.ReturnCode.Value
                    End If

                    If xmlResponse2.header.mutable.ReturnCode <> "000000" Then
                        Global_CLSTeletransmissionEBICS.Liste_Erreurs = xmlResponse2.header.mutable.ReportText
                        Return xmlResponse2.header.mutable.ReturnCode
                    End If

                    Return 0

                Case OrderTType.HEV
                    Dim xmlResponse3 As ebicsHEVResponse
                    xmlResponse3 = New ebicsHEVResponse
                    xmlResponse3 = DirectCast(DeserializeXMLToObject(strReponseXML, GetType(ebicsHEVResponse)), ebicsHEVResponse)
                    ' HEV replies have no header or body; only the system return code is checked,
                    ' and its report text goes to the global instance.
                    If xmlResponse3.SystemReturnCode.ReturnCode <> "000000" Then
                        Global_CLSTeletransmissionEBICS.Liste_Erreurs = xmlResponse3.SystemReturnCode.ReportText
                        Return xmlResponse3.SystemReturnCode.ReturnCode
                    End If

                    Return 0

                    '********************
                Case OrderTType.SPR, OrderTType.HCA, _
                    OrderTType.HCS, OrderTType.FUL, _
                    OrderTType.PUB

                    strVersion = MyCLSEBICS.Operation.ClsEBICS.VersionServeurEBICS
                    If strVersion = "3.0" Then

                        ' Myrequest must be the H005 request type when the version is "3.0"; any
                        ' other object makes DirectCast throw, and the Catch below then returns
                        ' 61099.
                        Dim xmlRequest0 As EBICS_H005_ebicsRequest.ebicsRequest = DirectCast(Myrequest, EBICS_H005_ebicsRequest.ebicsRequest)
                        Dim xmlResponse0_3 As New Ebics_H005_ebicsResponse.ebicsResponse
                        xmlResponse0_3 = DirectCast(DeserializeXMLToObject(strReponseXML, GetType(Ebics_H005_ebicsResponse.ebicsResponse)), Ebics_H005_ebicsResponse.ebicsResponse)

                        ' Transaction replies accept any code whose first two characters are "00"
                        ' or "01". For example "011000" passes on to the next checks, while
                        ' "090005" is returned as 90005.
                        If Left(xmlResponse0_3.body.ReturnCode.Value, 2) <> "00" And Left(xmlResponse0_3.body.ReturnCode.Value, 2) <> "01" Then
                            Return xmlResponse0_3.body.ReturnCode.Value
                        End If

                        If Left(xmlResponse0_3.header.mutable.ReturnCode, 2) <> "00" And Left(xmlResponse0_3.header.mutable.ReturnCode, 2) <> "01" Then
                            Global_CLSTeletransmissionEBICS.Liste_Erreurs = xmlResponse0_3.header.mutable.ReportText
                            Return xmlResponse0_3.header.mutable.ReturnCode
                        End If

                        ' The response signature is checked against the bank's authentication
                        ' certificate. Any nonzero result counts as True in the If and is returned
                        ' as is.
                        ret = GblClsZALDALIX.H005_ZaldaLix_CheckAuthentication(strReponseXML, MyCLSEBICS.Serveur.X509Auth.X509Certificate, xmlResponse0_3.AuthSignature.SignatureValue.Value)

                        If ret Then
                            Return ret
                        End If

                        ' The phase the request sent decides what the reply must match. For
                        ' Initialisation the reply phase must equal 0. For Transfer the reply must
                        ' also be in Transfer, carry the same segment number and carry the same
                        ' transaction ID.
                        Select Case xmlRequest0.header.mutable.TransactionPhase

                            Case EBICS_H005_ebicsRequest.TransactionPhaseType.Initialisation
                                If xmlResponse0_3.header.mutable.TransactionPhase <> 0 Then
                                    Return 991113
                                End If

                            Case EBICS_H005_ebicsRequest.TransactionPhaseType.Transfer
                                If xmlResponse0_3.header.mutable.TransactionPhase <> Ebics_H005_ebicsResponse.TransactionPhaseType.Transfer Then
                                    Return 991113
                                End If
                                If xmlRequest0.header.mutable.SegmentNumber.Value <> xmlResponse0_3.header.mutable.SegmentNumber.Value Then
                                    Return 991113
                                End If
                                ' In H005 the request holds the transaction ID as a string, while
                                ' the reply holds bytes that ByteArrayToString converts before
                                ' they are compared.
                                If xmlRequest0.header.static.TransactionID <> ByteArrayToString(xmlResponse0_3.header.static.TransactionID) Then
                                    Return 991113
                                End If

                        End Select

                        ' The transaction ID and order ID are kept on MyCLSEBICS so that later
                        ' transfer requests in the same transaction can reuse them.
                        MyCLSEBICS.TransactionID = xmlResponse0_3.header.static.TransactionID
                        MyCLSEBICS.OrderId = xmlResponse0_3.header.mutable.OrderID
                        Return 0
                    End If

                    Dim xmlRequest0_2 As ebicsRequest = DirectCast(Myrequest, ebicsRequest)
                    Dim xmlResponse0_2_ As ebicsResponse
                    xmlResponse0_2_ = New ebicsResponse
                    xmlResponse0_2_ = DirectCast(DeserializeXMLToObject(strReponseXML, GetType(ebicsResponse)), ebicsResponse)
                    If Left(xmlResponse0_2_.body.ReturnCode.Value, 2) <> "00" And Left(xmlResponse0_2_.body.ReturnCode.Value, 2) <> "01" Then
                        Return xmlResponse0_2_.body.ReturnCode.Value
                    End If

                    If Left(xmlResponse0_2_.header.mutable.ReturnCode, 2) <> "00" And Left(xmlResponse0_2_.header.mutable.ReturnCode, 2) <> "01" Then
                        Global_CLSTeletransmissionEBICS.Liste_Erreurs = xmlResponse0_2_.header.mutable.ReportText
                        Return xmlResponse0_2_.header.mutable.ReturnCode
                    End If

                    ret = GblClsZALDALIX.ZaldaLix_CheckAuthentication(strReponseXML, MyCLSEBICS.Serveur.X509Auth.X509Certificate, xmlResponse0_2_.AuthSignature.SignatureValue.Value)

                    If ret Then
                        Return ret
                    End If

                    Select Case xmlRequest0_2.header.mutable.TransactionPhase

                        Case TransactionPhaseType.Initialisation
                            If xmlResponse0_2_.header.mutable.TransactionPhase <> 0 Then
                                Return 991113
                            End If

                        Case TransactionPhaseType.Transfer
                            If xmlResponse0_2_.header.mutable.TransactionPhase <> TransactionPhaseType.Transfer Then
                                Return 991113
                            End If
                            If xmlRequest0_2.header.mutable.SegmentNumber.Value <> xmlResponse0_2_.header.mutable.SegmentNumber.Value Then
                                Return 991113
                            End If
                            ' Here both transaction IDs are byte arrays, so they are compared
                            ' through their Base64 text rather than by array reference.
                            If ToBase64(xmlRequest0_2.header.static.TransactionID) <> ToBase64(xmlResponse0_2_.header.static.TransactionID) Then
                                Return 991113
                            End If

                    End Select

                    ' Unlike the H005 branch, this one stores only the transaction ID, not the
                    ' order ID.
                    MyCLSEBICS.TransactionID = xmlResponse0_2_.header.static.TransactionID
                    Return 0

                    '********************
                Case OrderTType.HKD, OrderTType.HTD, OrderTType.HPD, OrderTType.PTK, OrderTType.FDL

                    strVersion = MyCLSEBICS.Operation.ClsEBICS.VersionServeurEBICS

                    ' In this branch the runtime type of the request, not the server version
                    ' string, decides between the H005 and default classes.
                    If TypeOf Myrequest Is EBICS_H005_ebicsRequest.ebicsRequest Then

                        Dim xmlRequest0_4 As EBICS_H005_ebicsRequest.ebicsRequest = DirectCast(Myrequest, EBICS_H005_ebicsRequest.ebicsRequest)
                        Dim xmlResponse0_1_4 As New Ebics_H005_ebicsResponse.ebicsResponse
                        xmlResponse0_1_4 = DirectCast(DeserializeXMLToObject(strReponseXML, GetType(Ebics_H005_ebicsResponse.ebicsResponse)), Ebics_H005_ebicsResponse.ebicsResponse)

                        If Left(xmlResponse0_1_4.body.ReturnCode.Value, 2) <> "00" And Left(xmlResponse0_1_4.body.ReturnCode.Value, 2) <> "01" Then
                            Return xmlResponse0_1_4.body.ReturnCode.Value
                        End If

                        If Left(xmlResponse0_1_4.header.mutable.ReturnCode, 2) <> "00" And Left(xmlResponse0_1_4.header.mutable.ReturnCode, 2) <> "01" Then
                            Global_CLSTeletransmissionEBICS.Liste_Erreurs = xmlResponse0_1_4.header.mutable.ReportText
                            Return xmlResponse0_1_4.header.mutable.ReturnCode
                        End If

                        ret = GblClsZALDALIX.H005_ZaldaLix_CheckAuthentication(strReponseXML, MyCLSEBICS.Serveur.X509Auth.X509Certificate, xmlResponse0_1_4.AuthSignature.SignatureValue.Value)

                        If ret Then
                            Return ret
                        End If

                        ' For these orders the reply phase only has to equal the request phase;
                        ' segment numbers and transaction IDs are not compared.
                        If xmlRequest0_4.header.mutable.TransactionPhase <> xmlResponse0_1_4.header.mutable.TransactionPhase Then
                            Return 991113
                        End If

                        MyCLSEBICS.TransactionID = xmlResponse0_1_4.header.static.TransactionID
                        MyCLSEBICS.OrderId = xmlResponse0_1_4.header.mutable.OrderID
                        Return 0

                    End If

                    Dim xmlRequest0_1_ As ebicsRequest = DirectCast(Myrequest, ebicsRequest)
                    Dim xmlResponse0_1_ As New ebicsResponse
                    xmlResponse0_1_ = DirectCast(DeserializeXMLToObject(strReponseXML, GetType(ebicsResponse)), ebicsResponse)

                    If Left(xmlResponse0_1_.body.ReturnCode.Value, 2) <> "00" And Left(xmlResponse0_1_.body.ReturnCode.Value, 2) <> "01" Then
                        Return xmlResponse0_1_.body.ReturnCode.Value
                    End If

                    If Left(xmlResponse0_1_.header.mutable.ReturnCode, 2) <> "00" And Left(xmlResponse0_1_.header.mutable.ReturnCode, 2) <> "01" Then
                        Global_CLSTeletransmissionEBICS.Liste_Erreurs = xmlResponse0_1_.header.mutable.ReportText
                        Return xmlResponse0_1_.header.mutable.ReturnCode
                    End If

                    ret = GblClsZALDALIX.ZaldaLix_CheckAuthentication(strReponseXML, MyCLSEBICS.Serveur.X509Auth.X509Certificate, xmlResponse0_1_.AuthSignature.SignatureValue.Value)

                    If ret Then
                        Return ret
                    End If

                    If xmlRequest0_1_.header.mutable.TransactionPhase <> xmlResponse0_1_.header.mutable.TransactionPhase Then
                        Return 991113
                    End If

                    MyCLSEBICS.TransactionID = xmlResponse0_1_.header.static.TransactionID
                    Return 0
                    '********************
            End Select


        Catch ex As Exception
            ' Any exception, such as a reply that does not deserialize or a missing header or
            ' body, is turned into code 61099. The message, stack trace and source are stored on
            ' MyCLSEBICS.
            MyCLSEBICS.cr = 61099
            MyCLSEBICS.Liste_Erreurs = ex.Message + vbCrLf + ex.StackTrace + vbCrLf + ex.Source
            Return 61099
        End Try

    End Function

    ''' <summary>
    ''' The typed overloads let callers pass a specific request class. Each one forwards it as
    ''' Object to the main overload without extra schema files.
    ''' </summary>
    Public Function isValidResponse(ByRef strReponseXML As String, _
ByRef MyCLSEBICS As CLSTeletransmissionEBICS, ByRef Myrequest As ebicsRequest) As Integer
        Return isValidResponse(strReponseXML, MyCLSEBICS, Myrequest, Nothing)
    End Function
    Public Function isValidResponse(ByRef strReponseXML As String, _
ByRef MyCLSEBICS As CLSTeletransmissionEBICS, ByRef Myrequest As ebicsUnsecuredRequest) As Integer
        Return isValidResponse(strReponseXML, MyCLSEBICS, Myrequest, Nothing)
    End Function
    Public Function isValidResponse(ByRef strReponseXML As String, _
ByRef MyCLSEBICS As CLSTeletransmissionEBICS, ByRef Myrequest As ebicsNoPubKeyDigestsRequest) As Integer
        Return isValidResponse(strReponseXML, MyCLSEBICS, Myrequest, Nothing)
    End Function
    Public Function isValidResponse(ByRef strReponseXML As String, _
ByRef MyCLSEBICS As CLSTeletransmissionEBICS, ByRef Myrequest As ebicsHEVRequest) As Integer
        Return isValidResponse(strReponseXML, MyCLSEBICS, Myrequest, Nothing)
    End Function
#End Region

#Region "Crypo"
    ''' <summary>
    ''' Encodes bytes as Base64 and throws ArgumentNullException for Nothing.
    ''' </summary>
    Public Function ToBase64(ByVal data As Byte()) As String
        If data Is Nothing Then
            Throw New ArgumentNullException("data")
        End If

        Return Convert.ToBase64String(data)
    End Function
    ''' <summary>
    ''' Encodes the UTF-8 bytes of the string as Base64; for example "AB" becomes "QUI=".
    ''' </summary>
    Public Function ToBase64(ByVal [Str] As String) As String
        If [Str] Is Nothing Then
            Throw New ArgumentNullException("data")
        End If

        Return Convert.ToBase64String(UTF8Encoding.UTF8.GetBytes([Str]))
    End Function

    ''' <summary>
    ''' Decodes Base64 text to bytes; Convert.FromBase64String throws FormatException when the text
    ''' is not valid Base64.
    ''' </summary>
    Public Function FromBase64(ByVal base64 As String) As Byte()
        If base64 Is Nothing Then
            Throw New ArgumentNullException("base64")
        End If

        Return Convert.FromBase64String(base64)
    End Function

#End Region

#Region "HTTPS"

    ''' <summary>
    ''' Posts the XML with HTTP POST to the server URL and puts the reply body in StrResponse. It
    ''' returns the status that EasyHttp.Send reports, with Timeout passed through unchanged.
    ''' </summary>
    Public Function OpenURLEBICS(ByVal URLEbics As String, ByRef ContenuFichierXML As String, ByRef StrResponse As String, Optional ByVal Timeout As Integer = 1200000) As Integer


        Dim myhttp As New EasyHttp
        Dim ErrorLevel As Integer = 0

        ' A user interruption stops the exchange before anything is sent, and 99999 is returned.
        If Interruption_Utilisateur = True Then
            Return 99999
        End If


        ' The debug flag is read from the INI file before and after the call. The request and the
        ' reply are logged with a timestamp only when the value is the text TRUE.
        If LireFichierINI(IniFile, "EBICS", "DEBUG", "") = "TRUE" Then
            Dim strDebug As String = "--> " & DateTime.Now & ContenuFichierXML
            Ecrit_Log_DEBUG(strDebug)
        End If
        ErrorLevel = EasyHttp.Send(URLEbics, ContenuFichierXML, EasyHttp.HTTPMethod.HTTP_POST, "", StrResponse, Timeout)
        If LireFichierINI(IniFile, "EBICS", "DEBUG", "") = "TRUE" Then
            Dim strDebug As String = "<-- " & DateTime.Now & StrResponse & vbCrLf & vbCrLf

            Ecrit_Log_DEBUG(strDebug)
        End If

        Return ErrorLevel

    End Function


#End Region

    ''' <summary>
    ''' Validates the request XML, posts it to the server URL and returns either the validation code
    ''' or the HTTP status. The reply is only logged here; callers must still pass it to
    ''' isValidResponse.
    ''' </summary>
    Public Function Verificate_And_Send(ByRef strchaineXML As String, ByRef MyclsTeletransmission As CLSTeletransmissionEBICS, ByRef strResponseXML As String, Optional ByRef dicFilesXSD As Dictionary(Of String, String) = Nothing) As Integer
        'ENVOI SUR EBICS

        'OBJ XML -> STR XML -> Verification de la chaine XML -> ENVOI SUR EBICS -> REPONSE EBICS
        Ecrit_Log_DEBUG(strchaineXML)
        Dim Retour As Integer = 0
        Retour = isValidXML(strchaineXML, MyclsTeletransmission.Liste_Erreurs, "ebics.xsd", dicFilesXSD)
        ' Setting GENERAL/VALIDATION_XML to the text False in the INI file forces the result to 0,
        ' so a request that failed the schema is still sent. Liste_Erreurs keeps whatever the
        ' validator wrote.
        If (LireFichierINI(IniFile, "GENERAL", "VALIDATION_XML", "") = "False") Then Retour = 0
        If Retour <> 0 Then
            Ecrit_Log_DEBUG("Erreur lors de la validation de la requete : " & vbCrLf & MyclsTeletransmission.Liste_Erreurs)
            ' On a validation failure the code is stored in cr and nothing is sent.
            MyclsTeletransmission.cr = Retour
            Return Retour
        End If

        ' --> ENVOI SUR EBICS
        ' REPONSE EBICS
        Retour = OpenURLEBICS(MyclsTeletransmission.Serveur.URL, strchaineXML, strResponseXML)

        Ecrit_Log_DEBUG(strResponseXML)

        Return Retour


    End Function


    ''' <summary>
    ''' Opens a PKCS#12 file with the given password and keeps only the raw certificate bytes; the
    ''' private key is not copied into the X509Data. On any error, such as a wrong password or a
    ''' missing file, a message box is shown and Nothing is returned.
    ''' </summary>
    Public Function P12toX509(ByVal PathFichierP12 As String, Optional ByVal password As String = "password") As X509Data
        Dim X509Aut As X509Data = Nothing
        Try
            X509Aut = New X509Data
            Dim X509Certificate2 As New System.Security.Cryptography.X509Certificates.X509Certificate2(PathFichierP12, password)
            X509Aut.X509Certificate = X509Certificate2.GetRawCertData
            Return X509Aut
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Télétransmission")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Loads a certificate file and keeps its raw bytes; errors are shown in a message box and
    ''' Nothing is returned.
    ''' </summary>
    Public Function CERtoX509(ByVal PathFichierCER As String) As X509Data
        Try

            Dim X509Aut As New X509Data
            Dim X509Certificate2 As New System.Security.Cryptography.X509Certificates.X509Certificate2(PathFichierCER)
            X509Aut.X509Certificate = X509Certificate2.GetRawCertData
            Return X509Aut
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Télétransmission")
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Reads the whole file as text and decodes it as Base64. The file must hold only Base64
    ''' characters and whitespace, because a header line would make the decode throw, which shows
    ''' the message box and returns Nothing.
    ''' </summary>
    Public Function PKCS7toX509(ByVal PathFichierPKCS7 As String) As X509Data
        Try
            Dim strpkcs7 As StreamReader = New StreamReader(PathFichierPKCS7)
            Dim strContenuPKCS7 As String
            Try
                strContenuPKCS7 = strpkcs7.ReadToEnd
            Finally
                ' The reader is closed in the Finally, so the file is released even when reading
                ' fails.
                strpkcs7.Close()
            End Try
            Dim X509certif() As Byte = FromBase64(strContenuPKCS7)
            Dim X509Aut As New X509Data
            Dim X509Certificate2 As New System.Security.Cryptography.X509Certificates.X509Certificate2(X509certif)
            X509Aut.X509Certificate = X509Certificate2.GetRawCertData
            Return X509Aut
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Télétransmission")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Hashes the certificate bytes with ClsZALDALIX.EbicsHashData and formats the result as
    ''' uppercase hex byte pairs separated by single spaces.
    ''' </summary>
    Public Function Generate_Hash_For_X509_Certificate(ByRef X509certificate() As Byte) As String

        Dim strbuilder As New StringBuilder
        Dim result(31) As Byte
        Dim resultLen As Integer
        Dim ErrCode As Integer = 0

        If GblClsZALDALIX Is Nothing Then
            Dim LicenseSet As IntPtr = 1 'check the license set.
            If LicenseSet = 0 Then
                Throw New System.Exception("Error Initialising security component")
            End If
        Else
            Dim tmp As IntPtr
            tmp = GblClsZALDALIX.p
        End If
        ' The hash array returned here replaces the 32-byte buffer allocated above.
        result = ClsZALDALIX.EbicsHashData(X509certificate)
        resultLen = result.Length
        ' The copy is made into an array declared with upper bound resultLen, so it has one more
        ' element than the hash.
        Dim finalbyte(resultLen) As Byte
        Array.Copy(result, finalbyte, resultLen) 'copy to output
        For i As Integer = 0 To finalbyte.Length - 1
            Dim b As Byte = finalbyte(i)
            ' Hex drops leading zeros, so single-digit values get a leading 0; for example byte 10
            ' gives "A", which is written as "0A".
            If Hex(b).Length = 1 Then
                strbuilder.Append("0" & Hex(b))
            Else
                strbuilder.Append(Hex(b))
            End If
            ' The loop stops after index 31 without a trailing space, so a 32-byte hash gives 32
            ' pairs and 31 spaces, 95 characters in all.
            If i = 31 Then Exit For
            strbuilder.Append(" ")
        Next i

        If GblClsZALDALIX Is Nothing Then
            ErrCode = 0
        End If
        Return strbuilder.ToString
    End Function



End Module
