' Builds, sends and interprets EBICS requests for one bank operation: it either uploads a file in
' compressed segments or downloads a statement and then acknowledges it. Turbo_IP_Main is the
' entry point. It reads the URL and timeout settings from the INI file into the module fields and
' checks that the server is on the authorised list. It then calls Initialisation_EBICS to get a
' transaction ID, which Transfer_EBICS and Receipt_EBICS both need. Each phase builds a request
' object, serializes it with SerializeToString, posts it through OpenURLEBICS and EasyHttp, parses
' the reply with DeserializeChaine and tests its return code with regular expressions. Results
' travel back in the Resultat field of a ClsOperationEBICS and are turned into a short user
' message by Formatage_Reponse_EBICS.
Imports TurboDLL.BaseDeDonnees
Imports DevExpress.XtraEditors
Imports WindowsApplication1.ebics_response
Imports WindowsApplication1.ebics_request_simplifie
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Net

Module Ebics
    ''' <summary>
    ''' Turbo_IP_Main sets this from the EBICS/URLEBICS INI key before any request is sent, and
    ''' every phase posts to this address, so it must be filled first.
    ''' </summary>
    Public UrlEBICS As String
    ''' <summary>
    ''' Timeout in milliseconds used only for the initialisation request; Turbo_IP_Main fills it
    ''' from TIMEOUT_INITIALISATION and writes 10000 to the INI file when that key is empty.
    ''' </summary>
    Public GIntTimeout_Initialisation As Integer
    ''' <summary>
    ''' Size in bytes of each upload segment before compression, used by DecoupageFichier and
    ''' Transfer_EBICS; it is also passed as the millisecond timeout of the transfer and receipt
    ''' requests.
    ''' </summary>
    Const NB_OCTETS_MAX_DATA As Integer = 100000
    ''' <summary>
    ''' Only its digit count matters: AddZeros(i) pads to the length of "1000", so 7 becomes "0007".
    ''' </summary>
    Const NB_FICHIERS_MAX As Integer = 1000
    'Fonction d'initialisation de la requete
    Function ebics_request_initialisation(ByVal Operation As ClsOperationEBICS) As ebics_request_simplifie.ebicsRequest
        Try
            ' Returns the initialisation-phase request as one segment marked last. It carries a
            ' nonce, the local timestamp, the operation's partner, user, order type and bank code,
            ' and the base64 parameter card. Bank key digests, data digest, transaction key and
            ' signature are left Nothing. On any exception it shows a message box and returns
            ' Nothing, which callers detect through GestionErreur.
            ebics_request_initialisation = New ebics_request_simplifie.ebicsRequest() With _
            {
                .Version = "H002",
                .Revision = "1"
            }
            With ebics_request_initialisation
                'Génération de l'en tête
                With .header
                    .authenticate = True                         'Fixe l'attribut authenticate sur True
                    .mutable.TransactionPhase = TransactionPhaseType.Initialisation                 'Fixe la phase de transaction sur initialisation
                    .mutable.SegmentNumber.Value = 1
                    .mutable.SegmentNumber.lastSegment = True
                    .static.HostID = "BQUEPOP"
                    ' The nonce is the UTF-8 bytes of 16 random letters from A to Z, so it is
                    ' always 16 bytes long.
                    .static.Nonce = StringToByteArray(GenerationAleatoire(16))
                    ' Now is the local machine time, not UTC.
                    .static.Timestamp = Now
                    .static.PartnerID = Operation.NumSeriePIE
                    .static.UserID = Operation.Idclient
                    .static.Product.Value = "Suite Entreprise 2005"
                    .static.Product.Language = "FR"
                    .static.Product.InstituteID = "Banque Populaire"
                    .static.SecurityMedium = "0000"
                    .static.NumSegments = "1"
                    .static.OrderDetails.OrderType = Operation.Type
                    ' The parameter card is sent as base64 of its ASCII bytes; ConvBase64 returns
                    ' an empty string when the card is empty or the conversion fails.
                    .static.OrderDetails.CarteParametre = Ebics.ConvBase64(Operation.CarteParametre)
                    .static.OrderDetails.CodeBanque = Operation.CodeBanque
                    With .static.BankPubKeyDigests.Authentication
                        .Version = "X001"
                        .Algorithm = "sha1"
                        .Value = Nothing
                    End With
                    With .static.BankPubKeyDigests.Encryption
                        .Version = "X001"
                        .Algorithm = "sha1"
                        .Value = Nothing
                    End With
                End With
                With .AuthSignature
                End With

                'génération du corps de la requete
                With .body
                    .PreValidation.authenticate = True
                    .PreValidation.DataDigest = Nothing
                    .DataTransfer.DataEncryptionInfo.authenticate = True
                    .DataTransfer.DataEncryptionInfo.TransactionKey = Nothing
                    .DataTransfer.SignatureData.authenticate = True
                    .DataTransfer.SignatureData.Value = Nothing
                End With
            End With
        Catch ex As Exception
            XtraMessageBox.Show("Erreur dans ebics_request_initialisation : " & ex.Message, "Télétransmission")
            Return Nothing
        End Try
    End Function
    Function ebics_request_transfer(ByVal Operation As ClsOperationEBICS, ByVal tab_donnees() As Byte, intNumSegment As Integer, intNbTotalSegments As Integer) As ebics_request_simplifie.ebicsRequest
        Try
            ' Builds the request for one upload segment; intNumSegment is 1-based and tab_donnees
            ' is the already-compressed segment. TransactionID is copied from the operation, so
            ' Initialisation_EBICS must have stored it first.
            ebics_request_transfer = New ebics_request_simplifie.ebicsRequest() With
            {
                .Version = "H002",
                .Revision = "1"
            }
            With ebics_request_transfer
                'Génération de l'en tête
                With .header
                    .authenticate = True
                    .mutable.TransactionPhase = TransactionPhaseType.Transfer
                    .mutable.SegmentNumber.Value = intNumSegment
                    ' Only the final segment is flagged last: with 3 segments, calls 1 and 2 send
                    ' False and call 3 sends True.
                    If intNumSegment = intNbTotalSegments Then
                        .mutable.SegmentNumber.lastSegment = True
                    Else
                        .mutable.SegmentNumber.lastSegment = False
                    End If
                    .static.HostID = "EBIXHOST"
                    .static.TransactionID = Operation.TransactionId
                    .static.PartnerID = Operation.NumSeriePIE
                    .static.UserID = Operation.Idclient
                    .static.Product.Value = "Suite Entreprise 2005"
                    .static.Product.Language = "FR"
                    .static.Product.InstituteID = "Banque Populaire"
                    ' Transfer only runs after Turbo_IP_Main has set Type to "SCT" for direction
                    ' "A", so this literal matches the operation's type.
                    .static.OrderDetails.OrderType = "SCT"
                    .static.OrderDetails.CarteParametre = Ebics.ConvBase64(Operation.CarteParametre)
                    .static.OrderDetails.CodeBanque = Operation.CodeBanque
                End With
                With .AuthSignature
                End With

                'génération du corps de la requete
                With .body
                    ' Only OrderData is filled in the body; the prevalidation, encryption and
                    ' signature fields set in the initialisation request keep the defaults of the
                    ' new object.
                    .DataTransfer.OrderData.Value = tab_donnees
                End With
            End With
        Catch ex As Exception
            XtraMessageBox.Show("Erreur dans ebics_request_initialisation : " & ex.Message, "Télétransmission")
            Return Nothing
        End Try
    End Function
    Function ebics_request_receipt(ByVal Operation As ClsOperationEBICS, Optional ByVal blnReceiptCode As Boolean = False) As ebics_request_simplifie.ebicsRequest
        Try
            ' Builds the receipt-phase request that Receipt_EBICS uses twice: first without a
            ' receipt code to fetch the data, then with blnReceiptCode True to acknowledge it.
            ' Unlike the other two builders, it leaves Version and Revision at the defaults of
            ' ebicsRequest.
            ebics_request_receipt = New ebics_request_simplifie.ebicsRequest()
            With ebics_request_receipt
                'Génération de l'en tête 
                With .header
                    .authenticate = True
                    .mutable.TransactionPhase = TransactionPhaseType.Receipt
                    .mutable.SegmentNumber.Value = 1

                    .mutable.SegmentNumber.lastSegment = True
                    .static.HostID = "EBIXHOST"
                    .static.TransactionID = Operation.TransactionId
                    .static.PartnerID = Operation.NumSeriePIE
                    .static.UserID = Operation.Idclient
                    .static.Product.Value = "Suite Entreprise 2005"
                    .static.Product.Language = "FR"
                    .static.Product.InstituteID = "Banque Populaire"
                    .static.OrderDetails.OrderType = Operation.Type
                    .static.OrderDetails.CarteParametre = Ebics.ConvBase64(Operation.CarteParametre)
                    .static.OrderDetails.CodeBanque = Operation.CodeBanque
                End With
                With .AuthSignature
                End With
                'génération du corps de la requete 
                With .body
                    .TransferReceipt.authenticate = True
                    ' ReceiptCode is set to 0 only for the acknowledgement; when blnReceiptCode is
                    ' False the field keeps whatever default the request class gives it.
                    If blnReceiptCode = True Then
                        .TransferReceipt.ReceiptCode = 0
                    End If
                End With
            End With
        Catch ex As Exception
            XtraMessageBox.Show("Erreur dans ebics_request_initialisation : " & ex.Message, "Télétransmission")
            Return Nothing
        End Try
    End Function
    Public Function OpenURLEBICS(ByVal URLEbics As String, ByVal ContenuFichierXML As String, _
                                 Optional Timeout As Integer = 100000) As String
        ' Send is Shared, so this instance only serves as a way to reach it.
        Dim http As New EasyHttp

        ' A user interruption returns "ABORT_USER" without contacting the server. That string is
        ' not Nothing, so callers pass GestionErreur and fail later in DeserializeChaine, which
        ' cannot parse it and returns Nothing, so a deserialisation error is reported.
        If Interruption_Utilisateur Then
            Return "ABORT_USER"
        End If

        Dim Reponse As String
        ' With DEBUG=TRUE in the EBICS section, the request and the reply are both logged, each
        ' prefixed with the current date and time.
        If LireFichierINI(IniFile, "EBICS", "DEBUG", "") = "TRUE" Then
            Ecrit_Log_DEBUG("--> " & DateTime.Now & ContenuFichierXML)
        End If
        ' Any exception from Send, including a server error body rethrown as an exception message,
        ' is not caught here and propagates to the calling phase.
        Reponse = http.Send(URLEbics, ContenuFichierXML, EasyHttp.HTTPMethod.HTTP_POST, "", Timeout)
        If LireFichierINI(IniFile, "EBICS", "DEBUG", "") = "TRUE" Then
            Ecrit_Log_DEBUG("<-- " & DateTime.Now & Reponse & vbCrLf & vbCrLf)
        End If

        Return Reponse
    End Function
    ''' <summary>
    ''' Reads the whole file into a byte array and returns Nothing when the file does not exist or
    ''' on any I/O error. ReDim to Length - 1 gives exactly Length elements, and an empty file
    ''' yields a zero-length array.
    ''' </summary>
    Function FileToByteArrayPublic(ByVal oFileInfo As FileInfo) As Byte()


        Dim oFileStream As FileStream = Nothing
        Dim sNomFich As String = ""
        Dim bExiste As Boolean = False
        Dim FileToByte As Byte()

        Try

            'verification de l'existence du fichier
            If Not File.Exists(oFileInfo.FullName) Then
                Return Nothing
            End If
            'création du flux
            oFileStream = File.Open(oFileInfo.FullName, FileMode.Open, FileAccess.Read)
            ReDim FileToByte(oFileStream.Length - 1)
            'chragement du fichier dans le tableau
            oFileStream.Read(FileToByte, 0, oFileStream.Length)
            'fermeture du flux
            oFileStream.Close()

            Return FileToByte

        Catch ex As Exception

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Returns True when obj is not Nothing, so an empty string counts as success. The phase
    ''' functions use it only to detect Nothing returned by the builders, OpenURLEBICS and
    ''' DeserializeChaine.
    ''' </summary>
    Private Function GestionErreur(ByVal obj As Object) As Boolean

        If obj Is Nothing Then

            Return False
        Else
            Return True
        End If

    End Function





    ''' <summary>
    ''' Writes the bytes to strPath, creating or overwriting the file, and returns True. On failure
    ''' it shows the exception message and returns the default False. Receipt_EBICS uses it to store
    ''' the downloaded statement.
    ''' </summary>
    Function ByteArrayToFilePublic(ByVal oFileByte() As Byte, ByVal strPath As String) As Boolean
        Dim oFileStream As FileStream = Nothing
        Dim sNomFich As String = ""
        Dim bExiste As Boolean = False
        Try
            oFileStream = New FileStream(strPath, FileMode.Create)

            'écriture
            oFileStream.Write(oFileByte, 0, oFileByte.Length)
            oFileStream.Close()
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Télétransmission")
        Finally
            ' Closing again in Finally covers the exception path; a second Close on an already
            ' closed stream has no effect.
            If Not oFileStream Is Nothing Then oFileStream.Close()
        End Try
    End Function
    Function StringToByteArray(ByVal string_a_convertir As String) As Byte()
        ' UTF-8 encoding maps each ASCII letter to one byte, which gives
        ' ebics_request_initialisation its 16-byte nonce.
        StringToByteArray = System.Text.Encoding.UTF8.GetBytes(string_a_convertir)
    End Function
    Function ByteArrayToString(ByVal arrInput() As Byte) As String
        ' Renders each byte as two uppercase hex digits, so {10, 255} gives "0AFF"; the result is
        ' twice as long as the input.
        Dim sb As New System.Text.StringBuilder(arrInput.Length)
        For i As Integer = 0 To arrInput.Length - 1
            sb.Append(arrInput(i).ToString("X2"))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Reads the whole file and decodes it with Encoding.Default, the system ANSI code page.
    ''' </summary>
    Function FileToString(ByVal FileName As String) As String
        Dim fs As FileStream

        Try
            fs = New FileStream(FileName, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Télétransmission")
            ' A file that cannot be opened ends the program through FermetureProgramme instead of
            ' returning to the caller.
            Call FermetureProgramme(0)
        End Try

        Dim tailleFichier As Integer = FileLen(FileName)
        Dim arrData(tailleFichier - 1) As Byte
        fs.Read(arrData, 0, arrData.Length)
        fs.Close()

        Return System.Text.Encoding.Default.GetString(arrData)
    End Function
    ''' <summary>
    ''' Builds a string of Longueur uppercase letters; Next(0, 26) yields 0 to 25, which is added to
    ''' the code of "A" to give A to Z.
    ''' </summary>
    Function GenerationAleatoire(ByVal Longueur As Integer) As String
        'permet une génération aléatoire de String ou de char
        Dim chain2 As String = ""
        Dim i As Integer

        Randomize()
        For i = 0 To Longueur - 1
            chain2 = chain2 + ChrW(AscW("A"c) + TurboDLL.General.rnd.Next(0, (AscW("Z"c) - AscW("A"c)) + 1))
        Next
        Return chain2


    End Function
    ''' <summary>
    ''' Encodes the ASCII bytes of Texte as base64: "AB" gives bytes 65 and 66 and returns "QUI=".
    ''' ASCIIEncoding turns characters outside ASCII into "?". An empty input returns an empty
    ''' string, and a Nothing input makes GetBytes throw, so it also returns an empty string.
    ''' </summary>
    Function ConvBase64(ByVal Texte As String) As String
        Try
            Dim trByte As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(Texte)
            'encode Texte en byte[] 

            If trByte.Length = 0 Then
                Return ""
            Else
                Return System.Convert.ToBase64String(trByte)
                'retourne le byte[] converti en string avec base 64 
            End If
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns segment i (1-based) of intNbFichiers from inFile. It sets the stream position
    ''' itself, so segments can be read in any order. Every segment has NB_OCTETS_MAX_DATA bytes
    ''' except the last, which gets the remainder: a 250000-byte file in 3 segments is read at
    ''' offsets 0, 100000 and 200000. Any exception returns Nothing.
    ''' </summary>
    Private Function DecoupageFichier(ByVal i As Integer, ByVal inFile As FileStream, ByVal intNbFichiers As Integer) As Byte()
        Dim ByteSource As Long = inFile.Length
        Dim SizeChunk As Long = NB_OCTETS_MAX_DATA

        Try

            inFile.Position = 0
            If i > 1 And i <= intNbFichiers Then inFile.Position = SizeChunk * (i - 1)
            ' The last segment's size is the total minus the full segments before it, so 250000 -
            ' 100000 * 2 = 50000. An exact multiple, such as 200000 bytes in 2 segments, leaves a
            ' full 100000.
            If (i < intNbFichiers) = False Then SizeChunk = ByteSource - (SizeChunk * (intNbFichiers - 1))
            Dim ByteRead As Integer = 0

            ReDim DecoupageFichier(SizeChunk - 1)
            ByteRead = inFile.Read(DecoupageFichier, 0, SizeChunk)

        Catch Exp As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Left-pads i with zeros to the digit count of NB_FICHIERS_MAX, which is 4 characters; numbers
    ''' already that long come back unchanged.
    ''' </summary>
    Private Function AddZeros(ByVal i As Integer) As String
        Dim iii As String = i.ToString
        Dim j As Byte = i.ToString.Length
        Do While (j < NB_FICHIERS_MAX.ToString.Length)
            iii = "0" + iii
            j += 1

        Loop
        Return iii
    End Function
    ''' <summary>
    ''' Pads the same way, but to the digit count of intNbFichiers: with 120 files, 5 becomes "005".
    ''' </summary>
    Private Function AddZeros(ByVal i As Integer, ByVal intNbFichiers As Integer) As String
        Dim iii As String = i.ToString
        Dim j As Byte = i.ToString.Length
        Do While (j < intNbFichiers.ToString.Length)
            iii = "0" + iii
            j += 1

        Loop
        Return iii
    End Function
    ''' <summary>
    ''' Serializes objetASerialiser to a UTF-8 XML file, overwriting any existing one, and returns
    ''' True on success. strType picks the serializer: "Request_simplifie" for the request class and
    ''' "Response" for the response class. On any exception it shows the message and returns the
    ''' default False, and the writer is closed in Finally on both paths.
    ''' </summary>
    Public Function SerializeToFile(ByVal strfichierXMLResultat As String, ByVal strType As String, ByVal objetASerialiser As Object) As Boolean


        Dim x As System.Xml.Serialization.XmlSerializer = Nothing

        Dim objWriter As StreamWriter = Nothing

        Try


            objWriter = New StreamWriter(strfichierXMLResultat, False, System.Text.Encoding.UTF8)

            If strType = "Request" Then
            ElseIf strType = "Request_simplifie" Then
                x = New System.Xml.Serialization.XmlSerializer(GetType(ebics_request_simplifie.ebicsRequest))
            ElseIf strType = "Response" Then
                x = New System.Xml.Serialization.XmlSerializer(GetType(ebics_response.ebicsResponse))
            End If

            'écriture directe dans le fichier xml
            x.Serialize(objWriter, objetASerialiser)

            'renvoi d'un boolean pour savoir si le fichier XML a bien été crée sur le disque
            SerializeToFile = True


        Catch ex As Exception
            XtraMessageBox.Show(ex.Message(), "Télétransmission")
        Finally
            If Not objWriter Is Nothing Then
                objWriter.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Serializes objetASerialiser into strChaineResultat through a memory stream, choosing the
    ''' serializer from strType in the same way as SerializeToFile. The output string is reset to
    ''' empty first, so after a failure the caller holds an empty string along with a False result.
    ''' </summary>
    Public Function SerializeToString(ByRef strChaineResultat As String, ByVal strType As String, ByVal objetASerialiser As Object) As Boolean

        'Fonction de sauvegarde d'un objet vers une chaine de caractere 


        Dim x As System.Xml.Serialization.XmlSerializer = Nothing

        Dim stream As MemoryStream
        Dim reader As StreamReader = Nothing

        strChaineResultat = ""

        stream = New MemoryStream

        Try


            If strType = "Request" Then
            ElseIf strType = "Request_simplifie" Then
                x = New System.Xml.Serialization.XmlSerializer(GetType(ebics_request_simplifie.ebicsRequest))
            ElseIf strType = "Response" Then
                x = New System.Xml.Serialization.XmlSerializer(GetType(ebics_response.ebicsResponse))
            End If
            x.Serialize(stream, objetASerialiser)


            'écriture directe dans le flux

            stream.Position = 0
            ' The rewind to position 0 just before this line is what lets ReadToEnd return the
            ' whole XML instead of nothing.
            reader = New StreamReader(stream)
            strChaineResultat = reader.ReadToEnd


            'renvoi d'un boolean pour savoir si la serialisation s'est bien deroulé
            SerializeToString = True

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message(), "Télétransmission")
        Finally
            If Not reader Is Nothing Then
                reader.Close()
            End If
            If Not stream Is Nothing Then
                stream.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Parses an XML string into a request or response object according to strType. It returns
    ''' Nothing on any parse failure without showing a message, and this is how the phase functions
    ''' detect an unreadable reply.
    ''' </summary>
    Public Function DeserializeChaine(ByVal strChaineXMLSource As String, ByVal strType As String) As Object

        'fonction de chargement d'un objet depuis une chaine de caractere 

        Dim WrtieStringObj As StringReader = Nothing
        Dim objXmlReader As System.Xml.XmlTextReader
        Dim x As System.Xml.Serialization.XmlSerializer = Nothing
        Dim RequestObj As ebics_request_simplifie.ebicsRequest = Nothing
        Dim ResponseObj As ebics_response.ebicsResponse = Nothing
        Dim blnErreur As Boolean = True

        Try

            If strType = "Request" Then
            ElseIf strType = "Request_simplifie" Then
                x = New System.Xml.Serialization.XmlSerializer(GetType(ebics_request_simplifie.ebicsRequest))
            ElseIf strType = "Response" Then
                x = New System.Xml.Serialization.XmlSerializer(GetType(ebics_response.ebicsResponse))
            End If

            'lecteur XML 
            WrtieStringObj = New StringReader(strChaineXMLSource)
            objXmlReader = New System.Xml.XmlTextReader(WrtieStringObj)
            ' Clearing XmlResolver stops the reader from fetching external DTDs or entities that
            ' the document references.
            objXmlReader.XmlResolver = Nothing

            If strType = "Request" Then
            ElseIf strType = "Request_simplifie" Then
                RequestObj = x.Deserialize(objXmlReader)
            ElseIf strType = "Response" Then
                ResponseObj = x.Deserialize(objXmlReader)
            End If

        Catch ex As Exception

            ' Despite its name, blnErreur False marks the failure case and True the success case.
            blnErreur = False

        Finally
            If Not WrtieStringObj Is Nothing Then

                WrtieStringObj.Close()
            End If
        End Try

        ' On success the object is returned as Object, and callers cast it with CType to the class
        ' they expect.
        If blnErreur = False Then

            Return Nothing

        Else

            If strType = "Request" Then
            ElseIf strType = "Request_simplifie" Then
                Return RequestObj
            ElseIf strType = "Response" Then
                Return ResponseObj
            End If

        End If

    End Function

    ''' <summary>
    ''' Loads an object from a file with the same type selection and resolver setting as
    ''' DeserializeChaine. Unlike that function, it reports failures in a message box before
    ''' returning Nothing. The file stream is closed in Finally on both paths.
    ''' </summary>
    Public Function DeserializeFichier(ByVal strfichierXMLSource As String, ByVal strType As String) As Object

        'fonction de chargement d'un objet depuis un fichier 
        Dim objReader As FileStream = Nothing

        Dim objXmlReader As System.Xml.XmlTextReader
        Dim x As System.Xml.Serialization.XmlSerializer = Nothing
        Dim RequestObj As ebics_request_simplifie.ebicsRequest = Nothing
        Dim ResponseObj As ebics_response.ebicsResponse = Nothing
        Dim blnErreur As Boolean = True


        Try


            If strType = "Request" Then
            ElseIf strType = "Request_simplifie" Then
                x = New System.Xml.Serialization.XmlSerializer(GetType(ebics_request_simplifie.ebicsRequest))
            ElseIf strType = "Response" Then
                x = New System.Xml.Serialization.XmlSerializer(GetType(ebics_response.ebicsResponse))
            End If

            objReader = New FileStream(strfichierXMLSource, FileMode.Open, FileAccess.Read)
            objXmlReader = New System.Xml.XmlTextReader(objReader)
            objXmlReader.XmlResolver = Nothing
            If strType = "Request" Then
            ElseIf strType = "Request_simplifie" Then
                RequestObj = x.Deserialize(objXmlReader)
            ElseIf strType = "Response" Then
                ResponseObj = x.Deserialize(objXmlReader)
            End If
        Catch ex As Exception

            XtraMessageBox.Show(ex.Message(), "Télétransmission")

            blnErreur = False
        Finally
            If Not objReader Is Nothing Then
                objReader.Close()
            End If
        End Try

        If blnErreur Then


            If strType = "Request" Then
            ElseIf strType = "Request_simplifie" Then
                Return RequestObj
            ElseIf strType = "Response" Then
                Return ResponseObj
            End If

        Else
            Return Nothing


        End If


    End Function


    ''' <summary>
    ''' Loads the XML file into a document only to see whether parsing raises an exception, which is
    ''' then shown in a message box; nothing is returned or kept.
    ''' </summary>
    Public Sub LireXML(ByVal strFilePath As String)

        'procedure de test pour charger un fichier xml avec une DTD et verifie que tout est OK
        Dim XmlReader As System.Xml.XmlTextReader = Nothing
        Dim xDoc As New System.Xml.XmlDocument

        Try

            'charge le XML dans le XML reader

            XmlReader = New System.Xml.XmlTextReader(strFilePath)

            'charge le document 

            xDoc.Load(XmlReader)

        Catch ex As Exception

            'affiche l'erreur

            XtraMessageBox.Show(ex.Message(), "Télétransmission")

        Finally

            If Not XmlReader Is Nothing Then XmlReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs one operation end to end and returns a string for the caller. That string is a
    ''' formatted server or error message, one of the fixed texts for an initialisation failure or
    ''' an unknown direction, or the formatted "OK" set by the transfer or receipt phase. Any
    ''' exception, including an HTTP error body rethrown by EasyHttp, becomes "Erreur technique : "
    ''' plus the message.
    ''' </summary>
    Public Function Turbo_IP_Main(ByVal Operation As TOperation) As String
        Dim OperationEBICS As ClsOperationEBICS
        Try
            OperationEBICS = New ClsOperationEBICS(Operation)

            ' Seeds the INI file with a default URL when the key is empty, so the read below
            ' always returns a configured address.
            If LireFichierINI(IniFile, "EBICS", "URLEBICS", "") = "" Then
                EcrireFichierINI(IniFile, "EBICS", "URLEBICS", "https://ebics.banque.example")

            End If

            UrlEBICS = LireFichierINI(IniFile, "EBICS", "URLEBICS", "https://ebics.banque.example")


            ' Asks the communication dialog, through its background worker's progress event with
            ' code -3, to show the URL. It then polls every 100 ms while pumping messages until
            ' the dialog clears gBlnAttenteForm; the loop has no timeout, so the dialog must reset
            ' that flag.
            FrmDialogCommunication.gBlnAttenteForm = True
            FrmDialogCommunication.bgwCommunication.ReportProgress(-3, New Object() {Nothing, False, UrlEBICS})
            Do While FrmDialogCommunication.gBlnAttenteForm
                System.Threading.Thread.Sleep(100)
                System.Windows.Forms.Application.DoEvents()
            Loop
            If LireFichierINI(IniFile, "EBICS", "TIMEOUT_INITIALISATION", "") = "" Then
                'valeur par défaut : 10s
                EcrireFichierINI(IniFile, "EBICS", "TIMEOUT_INITIALISATION", "10000")
            End If
            ' The INI string is converted implicitly to Integer, so a non-numeric value raises an
            ' exception that is caught below as a technical error.
            GIntTimeout_Initialisation = LireFichierINI(IniFile, "EBICS", "TIMEOUT_INITIALISATION", "10000")
            ' The server must be on the authorised list before any network traffic; otherwise the
            ' user gets a message naming the server found in the database.
            If Verification_Accessibilite_EBICS(Operation) = False Then
                OperationEBICS.Resultat = "Les remises SEPA ne peuvent être envoyées sur le serveur " & Recuperer_Nom_Serveur(Operation) & ". Contactez votre banque pour l'envoi de ce type de fichier."
                Turbo_IP_Main = Formatage_Reponse_EBICS(OperationEBICS.Resultat)
                Exit Function
            Else

                OperationEBICS.CodeBanque = Recuperation_Code_Banque(Operation)
                ' The first character of the parameter card picks the direction: "A" uploads with
                ' order type SCT, anything else sets EXT, and only "R" then downloads. An empty
                ' card makes Substring throw, which ends in the technical-error message.
                OperationEBICS.Sens = OperationEBICS.CarteParametre.Substring(0, 1).ToUpper
                If OperationEBICS.Sens = "A" Then
                    OperationEBICS.Type = "SCT"
                Else
                    OperationEBICS.Type = "EXT"
                End If

                OperationEBICS = Initialisation_EBICS(OperationEBICS)
                ' Initialisation_EBICS leaves Resultat empty on success. Any text there stops the
                ' operation before transfer or receipt, and the detailed message is not passed
                ' back to the caller.
                If Not OperationEBICS.Resultat = "" Then
                    Turbo_IP_Main = "ERROR INITIALISATION EBICS"
                    Exit Function
                End If

                ' The direction is checked only after initialisation, so an unknown direction has
                ' still sent the initialisation request.
                Select Case OperationEBICS.Sens
                    Case "A"
                        OperationEBICS = Transfer_EBICS(OperationEBICS)
                        Turbo_IP_Main = Formatage_Reponse_EBICS(OperationEBICS.Resultat)
                        Exit Function

                    Case "R"
                        OperationEBICS = Receipt_EBICS(OperationEBICS)
                        Turbo_IP_Main = Formatage_Reponse_EBICS(OperationEBICS.Resultat)
                        Exit Function

                    Case Else
                        Turbo_IP_Main = "SENS NON SPECIFIE DANS CARTE PARAMETRE (A ou R)"
                        Exit Function

                End Select
            End If


        Catch ex As Exception
            Ecrit_Log_DEBUG(ex.Message)
            Turbo_IP_Main = Formatage_Reponse_EBICS("Erreur technique : " & ex.Message)
            Exit Function


        End Try
    End Function
    ''' <summary>
    ''' Sends the initialisation request with the short GIntTimeout_Initialisation timeout and, on
    ''' success, stores the server's TransactionID in the operation. Failures are reported by
    ''' setting Resultat, while HTTP exceptions are not caught here and reach Turbo_IP_Main.
    ''' </summary>
    Public Function Initialisation_EBICS(ByVal OperationEBICS As ClsOperationEBICS) As ClsOperationEBICS
        'Retourne une chaine vide si tout s'est passe bien, 
        'Retourne un message d'erreur le cas echeant
        'Initialise a nouveau la transaction choisie et verifie que le serveur est operationnel
        Dim Reponse As String = ""
        Dim strRequetes As String = ""
        Dim ebicsRequest_simplifie As ebics_request_simplifie.ebicsRequest
        Dim ebicsResponse As ebics_response.ebicsResponse

        ebicsRequest_simplifie = Ebics.ebics_request_initialisation(OperationEBICS)

        If GestionErreur(ebicsRequest_simplifie) = False Then
            OperationEBICS.Resultat = "Problème lors de l'initialisation de la requete"
            Return OperationEBICS
        End If

        'ecriture et envoi du fichier
        If SerializeToString(strRequetes, "Request_simplifie", ebicsRequest_simplifie) = False Then
            OperationEBICS.Resultat = "Serialisation Impossible"
            Return OperationEBICS
        End If

        Reponse = Ebics.OpenURLEBICS(Ebics.UrlEBICS, strRequetes, GIntTimeout_Initialisation)
        ' Only Nothing fails this check; an empty reply passes and then fails at deserialisation.
        If Not GestionErreur(Reponse) Then
            OperationEBICS.Resultat = "Pas de réponse du serveur EBICS"
            Return OperationEBICS
        End If
        ebicsResponse = CType(DeserializeChaine(Reponse, "Response"), ebics_response.ebicsResponse)
        If GestionErreur(ebicsResponse) = False Then

            OperationEBICS.Resultat = "Deserialisation Impossible"
            Return OperationEBICS
        End If
        ' Accepted return codes are six digits starting with 00, 01 or 03: "000000" and "011000"
        ' pass, "061101" does not. A ReturnCode of Nothing would make IsMatch throw.
        If Not Regex.IsMatch(ebicsResponse.header.mutable.ReturnCode, "^0[013]\d{4}$") Then
            OperationEBICS.Resultat = "Réponse du serveur : " & ebicsResponse.header.mutable.ReturnCode & _
                ebicsResponse.header.mutable.ReportText
            Return OperationEBICS
        End If
        ' Transfer and receipt requests copy this ID, so they must run after this assignment on
        ' the same operation object.
        OperationEBICS.TransactionId = ebicsResponse.header.static.TransactionID
        Return OperationEBICS
    End Function
    ''' <summary>
    ''' Uploads PathFichier in segments of NB_OCTETS_MAX_DATA bytes, each compressed separately and
    ''' sent as its own transfer request, and sets Resultat to "OK" once every segment is accepted.
    ''' The first failing step sets Resultat to an error and stops. The file stream is closed in
    ''' Finally on every path, including the early exits.
    ''' </summary>
    Public Function Transfer_EBICS(ByVal OperationEBICS As ClsOperationEBICS) As ClsOperationEBICS
        'Fonction permettant la transmission de fichier EBICS
        'paramètres d'entrée OperationEBICS et le path du fichier

        'Retourne une chaine vide si tout s'est passe bien, 
        'Retourne un message d'erreur le cas echeant
        Dim Reponse As String = ""
        Dim strRequetes As String = ""
        Dim ebicsRequest_simplifie As ebics_request_simplifie.ebicsRequest

        Dim ebicsResponse As ebics_response.ebicsResponse

        Dim fichier As FileStream = Nothing

        Dim fileInfo As FileInfo

        Try

            Communication.MyNotification(0, 10001, -1, TurboDLL.General.Traduire("Envoi du fichier") & " " & OperationEBICS.PathFichier)

            fileInfo = New FileInfo(OperationEBICS.PathFichier)

            fichier = File.Open(OperationEBICS.PathFichier, FileMode.Open, FileAccess.Read)
            Dim Taille As Long = fichier.Length
            Dim SizeChunk As Long = NB_OCTETS_MAX_DATA
            ' The segment count is the quotient rounded up: 250000 bytes gives Int(2.5) = 2, plus
            ' 1 for the remainder, so 3 segments. An empty file gives 0 segments, so the loop
            ' never runs and Resultat becomes "OK".
            Dim NbTotalSegment As Integer = Int(Taille / SizeChunk)
            If Taille Mod SizeChunk > 0 Then NbTotalSegment = NbTotalSegment + 1

            For i As Integer = 1 To NbTotalSegment

                Dim temp As Byte() = DecoupageFichier(i, fichier, NbTotalSegment)
                ' Compression is applied after slicing, so each request's OrderData holds a chunk
                ' compressed by its own call.
                ebicsRequest_simplifie = Ebics.ebics_request_transfer(OperationEBICS, Compress.Compression(temp), i, NbTotalSegment)
                If GestionErreur(ebicsRequest_simplifie) = False Then
                    OperationEBICS.Resultat = "ERROR : Generation ebics request transfer impossible"
                    Transfer_EBICS = OperationEBICS
                    Exit Function
                End If

                'ecriture et envoi du fichier
                If SerializeToString(strRequetes, "Request_simplifie", ebicsRequest_simplifie) = False Then
                    fichier.Close()
                    OperationEBICS.Resultat = "Problème lors de la génération ou de l'envoi : " & strRequetes
                    Transfer_EBICS = OperationEBICS
                    Exit Function
                End If
                Communication.MyNotification(0, 10001, -1, "Envoi du segment #" & i & "/" & NbTotalSegment)

                ' NB_OCTETS_MAX_DATA doubles here as the request timeout of 100000 ms.
                Reponse = Ebics.OpenURLEBICS(Ebics.UrlEBICS, strRequetes, Ebics.NB_OCTETS_MAX_DATA)

                If GestionErreur(Reponse) = False Then
                    OperationEBICS.Resultat = "Connexion impossible au serveur TurboEbics"
                    Transfer_EBICS = OperationEBICS
                    Exit Function
                End If

                ebicsResponse = CType(DeserializeChaine(Reponse, "Response"), ebics_response.ebicsResponse)
                If GestionErreur(ebicsResponse) = False Then
                    OperationEBICS.Resultat = "Deserialisation Impossible"
                    Transfer_EBICS = OperationEBICS
                    Exit Function
                End If

                ' On return code "061101" the loop index is reset to the segment number in the
                ' reply, and Next then adds 1. So when the server reports segment 2, sending
                ' resumes with segment 3.
                If Regex.IsMatch(ebicsResponse.header.mutable.ReturnCode, "^061101$") Then
                    i = ebicsResponse.header.mutable.SegmentNumber.Value
                    Communication.MyNotification(0, 10001, -1, _
                        "Réponse du serveur : " & ebicsResponse.header.mutable.ReportText & vbLf)

                ElseIf Not Regex.IsMatch(ebicsResponse.header.mutable.ReturnCode, "^0[013]\d{4}$") Then
                    ' Any code outside the accepted pattern ends the upload, with the server's
                    ' report text as the result.
                    Communication.MyNotification(0, 10001, -1, _
                        "Réponse du serveur : " & ebicsResponse.header.mutable.ReportText)

                    OperationEBICS.Resultat = ebicsResponse.header.mutable.ReportText
                    Transfer_EBICS = OperationEBICS
                    Exit Function
                End If
            Next

        Catch ex As Exception
            Communication.MyNotification(0, 10001, -1, "Erreur dans ebics_client : " & ex.Message & vbLf & vbCr)
            OperationEBICS.Resultat = "Erreur dans ebics_client : " & ex.Message & vbLf & vbCr
            Transfer_EBICS = OperationEBICS
            Exit Function

        Finally
            If Not fichier Is Nothing Then
                fichier.Close()

            End If
        End Try
        ' Reached only when every segment received an accepted return code.
        OperationEBICS.Resultat = "OK"
        Transfer_EBICS = OperationEBICS
    End Function
    ''' <summary>
    ''' Downloads the data for the transaction, writes it to PathFichier and then sends an
    ''' acknowledgement. The same serialized receipt request is posted again while the server
    ''' answers with a code outside the accepted pattern and report text containing "EBICS_OK". The
    ''' first accepted code ends the loop, and its OrderData is decompressed and saved. The
    ''' acknowledgement must then return exactly "011000". No exception is caught here, so network
    ''' errors reach Turbo_IP_Main.
    ''' </summary>
    Public Function Receipt_EBICS(ByVal OperationEBICS As ClsOperationEBICS) As ClsOperationEBICS

        Dim Reponse As String = ""
        Dim strRequetes As String = ""
        Dim ebicsRequest_simplifie As ebics_request_simplifie.ebicsRequest
        Dim ebicsResponse As ebics_response.ebicsResponse = Nothing
        Dim ByteArray As Byte()

        Communication.MyNotification(0, 10001, -1, "*** Envoi de la requete de receipt :")
        'ecriture et envoi du fichier

        ebicsRequest_simplifie = ebics_request_receipt(OperationEBICS)
        If GestionErreur(ebicsRequest_simplifie) = False Then
            OperationEBICS.Resultat = "Problème lors de la génération de l'ebics request receipt"
            Return OperationEBICS
        End If

        If SerializeToString(strRequetes, "Request_simplifie", ebicsRequest_simplifie) = False Then
            OperationEBICS.Resultat = "Problème lors de la génération ou de l'envoi : " & strRequetes
            Return OperationEBICS
        End If
        Dim blnDownload_terminated As Boolean = False

        ' The loop ends only on an accepted code, a missing or unreadable reply, or report text
        ' without "EBICS_OK"; it has no retry count or delay between posts.
        Do While blnDownload_terminated = False
            Reponse = Ebics.OpenURLEBICS(Ebics.UrlEBICS, strRequetes, Ebics.NB_OCTETS_MAX_DATA)

            If GestionErreur(Reponse) = False Then
                OperationEBICS.Resultat = "Connexion impossible au serveur TurboEbics"
                Return OperationEBICS
            End If

            ebicsResponse = CType(DeserializeChaine(Reponse, "Response"), ebics_response.ebicsResponse)
            If GestionErreur(ebicsResponse) = False Then
                OperationEBICS.Resultat = "Deserialisation impossible"
                Return OperationEBICS
            End If

            If Not Regex.IsMatch(ebicsResponse.header.mutable.ReturnCode, "^0[013]\d{4}$") Then

                '[EBICS_OK] NOMBRE ENREGISTREMENTS : xxx

                Const strNbEnregistrement As String = "[EBICS_OK] NOMBRE ENREGISTREMENTS : "
                ' The record count is the text after the prefix length: "[EBICS_OK] NOMBRE
                ' ENREGISTREMENTS : 42" gives 42. When the prefix is absent or the rest is not
                ' numeric, the dialog shows -1.
                Dim strText As String = ebicsResponse.header.mutable.ReportText
                Dim nb As Integer = -1
                If Not strText.IndexOf(strNbEnregistrement) = -1 Then
                    If IsNumeric(strText.Substring(strNbEnregistrement.Length)) Then
                        nb = CInt(strText.Substring(strNbEnregistrement.Length))
                    End If
                End If
                FrmDialogCommunication.LblNbEnreg.Text = nb


                Communication.MyNotification(0, 10001, -1, _
                                   "Réponse du serveur : " & ebicsResponse.header.mutable.ReportText)
                ' A waiting reply whose report lacks "EBICS_OK" counts as a failure and ends the
                ' download, with the server text as the result.
                If InStr(ebicsResponse.header.mutable.ReportText, "EBICS_OK") = 0 Then
                    OperationEBICS.Resultat = "Réponse du serveur : " & ebicsResponse.header.mutable.ReportText
                    Return OperationEBICS
                End If
            Else
                blnDownload_terminated = True
            End If
        Loop

        ' The accepted reply's OrderData is decompressed and overwrites any existing file at
        ' PathFichier.
        ByteArray = Compress.Decompression(ebicsResponse.body.DataTransfer.OrderData.Value)
        If Not ByteArrayToFilePublic(ByteArray, OperationEBICS.PathFichier) Then
            Communication.MyNotification(0, 10001, -1, "Erreur lors de la création du fichier relevé")
            OperationEBICS.Resultat = "Erreur lors de la création du fichier relevé"
            Return OperationEBICS
        End If
        Communication.MyNotification(0, 10001, -1, "Relevé récupéré")
        ' Resultat is set to "OK" before the acknowledgement, and any later failure replaces it
        ' with an error text.
        OperationEBICS.Resultat = "OK"
        Communication.MyNotification(0, 10001, -1, "Envoi de la requete d'acquittement ")
        ' The second receipt request carries ReceiptCode 0 and reuses strRequetes, which
        ' SerializeToString clears before filling.
        ebicsRequest_simplifie = ebics_request_receipt(OperationEBICS, True)
        If GestionErreur(ebicsRequest_simplifie) = False Then
            OperationEBICS.Resultat = "Problème lors de la requete d'acquittement"
            Return OperationEBICS
        End If

        If SerializeToString(strRequetes, "Request_simplifie", ebicsRequest_simplifie) = False Then
            Communication.MyNotification(0, 10001, -1, _
                "Problème lors de la génération ou de l'envoi " & strRequetes)
            OperationEBICS.Resultat = "Problème lors de la génération ou de l'envoi"
            Return OperationEBICS
        End If
        Reponse = Ebics.OpenURLEBICS(Ebics.UrlEBICS, strRequetes, Ebics.NB_OCTETS_MAX_DATA)

        If GestionErreur(Reponse) = False Then
            OperationEBICS.Resultat = "Connexion impossible au serveur TurboEbics"
            Return OperationEBICS
        End If
        ebicsResponse = CType(DeserializeChaine(Reponse, "Response"), ebics_response.ebicsResponse)
        If GestionErreur(ebicsResponse) = False Then
            OperationEBICS.Resultat = "Deserialisation impossible"
            Return OperationEBICS
        End If

        ' Only the exact code "011000" counts as a successful acknowledgement, which is stricter
        ' than the pattern used during the download.
        If Not Regex.IsMatch(ebicsResponse.header.mutable.ReturnCode, "^011000$") Then
            Communication.MyNotification(0, 10001, -1, _
                "Réponse du serveur : " & ebicsResponse.header.mutable.ReportText)

            OperationEBICS.Resultat = "Réponse du serveur : " & ebicsResponse.header.mutable.ReportText
            Return OperationEBICS
        End If

        Return OperationEBICS


    End Function

    ''' <summary>
    ''' Returns True when the first nine characters of AdresseTranspac appear in the
    ''' semicolon-separated LISTE_SERVEUR_HABILITE value of the INI file. The list is written from
    ''' the built-in default when it is empty, and is also overwritten with the default whenever it
    ''' lacks the marker entry tested below.
    ''' </summary>
    Public Function Verification_Accessibilite_EBICS(ByVal Operation As TOperation) As Boolean

        Dim ListeDefaut As String = "196344106;121144623;121000762;196372533;196372534;196372535;169288927;196283432;196288925;196283431;196348764;195454732;196288931;196373461;196376790;196288927"
        If LireFichierINI(IniFile, "EBICS", "LISTE_SERVEUR_HABILITE", "") = "" Then
            EcrireFichierINI(IniFile, "EBICS", "LISTE_SERVEUR_HABILITE", ListeDefaut)
        End If
        If InStr(LireFichierINI(IniFile, "EBICS", "LISTE_SERVEUR_HABILITE", ""), "196288927") = 0 Then
            'la liste par défaut a été mise à jour, il faut aussi la mettre à jour en local si le serveur n'y est pas
            EcrireFichierINI(IniFile, "EBICS", "LISTE_SERVEUR_HABILITE", ListeDefaut)

        End If

        Dim ListeServeur As String = LireFichierINI(IniFile, "EBICS", "LISTE_SERVEUR_HABILITE", "")


        ' Only the first nine characters of the address are looked up, so anything after them does
        ' not affect eligibility.
        If InStr(ListeServeur, Left(Operation.AdresseTranspac, 9)) = 0 Then
            Return False
        Else
            Return True
        End If


    End Function
    ''Pour récupérer le code banque
    Public Function Recuperation_Code_Banque(ByVal operation As TOperation) As String
        ' Looks up the bank code of the server linked to AdresseTranspac, doubling any single
        ' quote in the address before placing it inside the SQL literal. No row, or any error
        ' including a database failure, gives "00000". With several rows, the first one is used.
        Try
            Dim sql As String
            Dim dt As DataTable
            Dim Compteur_Ligne As Integer
            sql = "SELECT CODE_BANQUE FROM SERVEUR, SERV_ETEBAC WHERE SERV_ETEBAC.NO_TRANSPAC = '" & _
            Replace(operation.AdresseTranspac, "'", "''") & _
            "' AND SERV_ETEBAC.ID_SERVEUR = SERVEUR.ID_SERVEUR;"
            dt = TurboDLL.BaseDeDonnees.RecupererDonneesBase(sql, ListeModule.ModuleTransmission.ValeurModule(), True, Nothing, -1, Nothing, Nothing)
            Compteur_Ligne = dt.Rows.Count
            If Compteur_Ligne = 0 Then
                Recuperation_Code_Banque = "00000"
            Else
                Recuperation_Code_Banque = (dt.Rows(0).Item("CODE_BANQUE"))


            End If
        Catch
            Recuperation_Code_Banque = "00000"
        End Try

    End Function
    ''' <summary>
    ''' Uses the same join as Recuperation_Code_Banque but returns the server name, or "Serveur
    ''' Inconnu" when no row matches. It catches nothing, so a database error propagates to
    ''' Turbo_IP_Main.
    ''' </summary>
    Public Function Recuperer_Nom_Serveur(ByVal Operation As TOperation) As String

        Dim sql As String

        sql = "SELECT NOM_SERVEUR FROM SERVEUR, SERV_ETEBAC WHERE SERV_ETEBAC.NO_TRANSPAC = '" & _
        Replace(Operation.AdresseTranspac, "'", "''") & _
        "' AND SERV_ETEBAC.ID_SERVEUR = SERVEUR.ID_SERVEUR;"

        Dim dt As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(sql, ListeModule.ModuleTransmission.ValeurModule(), True, Nothing, -1, Nothing, Nothing)

        If dt.Rows.Count > 0 Then
            Return dt.Rows(0).Item(0)
        Else
            Return "Serveur Inconnu"
        End If

    End Function


    ''' <summary>
    ''' Turns a result or error text into a short one-line message. Text over 250 characters is
    ''' logged in full and cut to 249, quotes and CRLF pairs become spaces, a leading
    ''' "[EBICS_ERROR]" is stripped and known NOK codes become readable labels. "OK" and unknown
    ''' texts come back unchanged apart from that cleanup.
    ''' </summary>
    Public Function Formatage_Reponse_EBICS(ByVal Reponse As String) As String
        If Len(Reponse) > 250 Then
            Ecrit_Log_DEBUG(Reponse)
            Reponse = Left(Reponse, 249)

        End If
        ' Text containing "Impossible d'afficher" is replaced as a whole with a fixed message
        ' saying the server cannot be reached, and the quote and line-break cleanup is skipped.
        If InStr(Reponse, "Impossible d'afficher") Then
            'c'est le message émis par mon proxy s'il ne réponds pas quand le port EBICS est inaccessible via le proxy
            Reponse = "Impossible de joindre le serveur EBICS"
        Else

            Reponse = Replace(Reponse, "'", " ")
            Reponse = Replace(Reponse, vbCrLf, " ")
        End If

        ' Right keeps all but the first 13 characters, which removes the tag only when it starts
        ' the text: "[EBICS_ERROR]NOK0007" becomes "NOK0007".
        If InStr(Reponse, "[EBICS_ERROR]") Then Reponse = Right(Reponse, Reponse.Length - "[EBICS_ERROR]".Length)
        ' Matching uses the trimmed text, so "[EBICS_ERROR] NOK0007" still maps to "COMPTE CLOS";
        ' an unmatched text is returned untrimmed.
        Select Case Trim(Reponse)

            Case "NOK0002"      '60002
                Reponse = "CLIENT INCONNU"

            Case "NOK0004"      '60004
                Reponse = "COMPTE CARTE PARAMETRE INCONNU"

            Case "NOK0005"
                Reponse = "Transfert impossible - compte non habilité"

            Case "NOK005"      ' '60005 Fichier refusé ; le compte  sélectionné en  carte paramétrate n'est pas habilité pour ce type d'opération . Le transfert est impossible .
                Reponse = "Transfert impossible - compte non habilité"

            Case "NOK0007"      '60007
                Reponse = "COMPTE CLOS"

            Case "NOK0008"      '60008
                Reponse = "AUTORISATION DE TRANSFERT TEMPORAIREMENT ANNULEE"

            Case "NOK0009"      '60009
                Reponse = "carte paramètre/mot de passe invalide"

            Case "NOK2108"      ' '60102 De préférence à l'envoi
                Reponse = "PRESTATION DE TRANSFERT INCONNUE"

            Case "NOK2110"      ' '60104   De préférence à l'envoi
                Reponse = "TAILLE PAQUET /CARTE PARAMETRE INVALIDE"

            Case "NOK2114"      ' '60107  De préférence à l'envoi
                Reponse = "NO DE VERSION FICHIER INVALIDE"

            Case "NOK2118"      ' '60109  De préférence à l'envoi
                Reponse = "CARTE PARAMETRE INVALIDE"

            Case "NOK2200"      '60113
                Reponse = "CLIENT INCONNU"

            Case "NOK2202"      '60114
                Reponse = "MOT DE PASSE INVALIDE"

            Case "NOK2206"      '60118
                Reponse = "AUTORISATION DE TRANSFERT ANNULEE"

            Case "NOK2214"      '60122
                Reponse = "AUTORISATION TEMPORAIREMENT ANNULEE"

            Case "NOK2306"      '60124
                Reponse = "CONNEXION INTERROMPUE / PREVENIR AGENCE"

            Case "NOK2406"      '60134
                Reponse = "CONNEXION INTERROMPUE / PREVENIR AGENCE"

            Case "NOK2420"      '60144
                Reponse = "FICHIER IDENTIQUE DEJA TRANSFERE"

            Case "NOK0350"      '60203
                Reponse = "OPERATION INCONNUE OU NON VALIDE"

            Case "NOK0372"      '60235
                Reponse = "FICHIER IDENTIQUE DEJA TRAITE"

            Case "NOK8056"      '60301
                Reponse = "TRANSMISSISSION IMPOSSIBLE / PREVENIR AGENCE"

            Case "NOK8101"      '60401
                Reponse = "TRAITEMENT DIFFERE ATTENDRE QUELQUES MINUTES"

            Case "NOK8104"      '60404
                Reponse = "TRANSMISSION IMPOSSIBLE/PREVENIR AGENCE"

            Case "NOK8107"      '60407
                Reponse = "TRANSMISSION IMPOSSIBLE/PREVENIR AGENCE"

            Case "NOK8109"      '60409
                Reponse = "TRANSMISSION IMPOSSIBLE/PREVENIR AGENCE"

            Case "NOK8113"      '60413
                Reponse = "CONNEXION INTERROMPUE/PREVENIR AGENCE"

            Case "NOK8114"      '60414
                Reponse = "CONNEXION INTERROMPUE/PREVENIR AGENCE"

            Case "NOK8989"      '61101
                Reponse = "FICHIER TRANSMIS MAIS ANOMALIE EN FIN DE TRANSFERT"

            Case "NOK8992"      '61104
                Reponse = "CONNEXION INTERROMPUE / PB TEMPS REPONSE"

            Case "NOK8996"      '61108
                Reponse = "CONNEXION INTERROMPUE / PREVENIR AGENCE"

            Case "NOK8999"      '61111
                Reponse = "Connexion INTERROMPUE / RECOMMENCEZ"

            Case Else
                Return Reponse

        End Select
        Return Reponse


    End Function

    ''' <summary>
    ''' Carries one operation through all phases. Turbo_IP_Main fills Sens, Type and CodeBanque,
    ''' Initialisation_EBICS fills TransactionId, and each phase reports through Resultat. An empty
    ''' Resultat means success after initialisation, and "OK" means success after transfer or
    ''' receipt.
    ''' </summary>
    Public Class ClsOperationEBICS
        Public UrlEbics As String = ""
        Public Sens As String = ""
        Public CodeBanque As String = ""
        Public CarteParametre As String = ""
        Public PathFichier As String = ""
        Public [Type] As String = "SCT"
        ''' <summary>
        ''' Raw transaction ID bytes from the initialisation reply, copied into the header of every
        ''' transfer and receipt request.
        ''' </summary>
        Public TransactionId As Byte()
        Public NumSeriePIE As String = ""
        Public Idclient As String = ""
        Public Resultat As String = ""

        ''' <summary>
        ''' Both constructors read the partner and user IDs from the INTERNET section of the INI
        ''' file; the user ID defaults to "0000" when the key is missing.
        ''' </summary>
        Sub New()
            NumSeriePIE = LireFichierINI(IniFile, "INTERNET", "Num_Serie_PIE", "")
            Idclient = LireFichierINI(IniFile, "INTERNET", "Id_client", "0000")
        End Sub
        ''' <summary>
        ''' Copies the parameter card and file path from the operation; the path is the upload
        ''' source for Transfer_EBICS and the download destination for Receipt_EBICS.
        ''' </summary>
        Sub New(ByVal Operation As TOperation)
            CarteParametre = Operation.CarteParametre
            PathFichier = Operation.Fichier
            NumSeriePIE = LireFichierINI(IniFile, "INTERNET", "Num_Serie_PIE", "")
            Idclient = LireFichierINI(IniFile, "INTERNET", "Id_client", "0000")

        End Sub

    End Class
    Public Class EasyHttp
        ''' <summary>
        ''' Sends one HTTP request and returns the whole response body as a string. Errors are
        ''' thrown as plain exceptions. A write failure is wrapped with "Erreur Internet", and a
        ''' WebException without a response keeps its message. A WebException with a response is
        ''' rethrown with the server's body as the message, which is how server error pages reach
        ''' the user.
        ''' </summary>
        Public Shared Function Send(ByVal URL As String, _
                  Optional ByVal PostData As String = "", _
                  Optional ByVal Method As HTTPMethod = HTTPMethod.HTTP_GET, _
                  Optional ByVal ContentType As String = "", _
                  Optional ByVal Timeout As Integer = 100000) As String


            Dim r As HttpWebRequest
            Dim sw As StreamWriter = Nothing
            Dim sr As StreamReader = Nothing
            r = WebRequest.Create(URL)
            ' The enum name minus its "HTTP_" prefix gives the verb, so "HTTP_POST" becomes
            ' "POST".
            r.Method = Method.ToString().Substring(5)
            r.Timeout = Timeout

            ' A POST with data and no content type is sent as "text/xml"; OpenURLEBICS relies on
            ' this because it passes an empty type.
            If ((Method = HTTPMethod.HTTP_POST) And _
                (PostData <> "") And _
                (ContentType = "")) Then
                ContentType = "text/xml"
            End If

            If (ContentType <> "") Then
                r.ContentType = ContentType
                ' ContentLength is taken from the string's character count and is set only when a
                ' content type is present.
                r.ContentLength = PostData.Length
            End If
            Dim strReponseReadStreamFinal As String
            ' BYPASSPROXY=TRUE removes the proxy from the request, so it connects directly.
            If LireFichierINI(IniFile, "INTERNET", "BYPASSPROXY", "FALSE") = "TRUE" Then
                Internet.Ecrit_Log("Bypass Proxy")
                r.Proxy = Nothing
            End If

            If (Method = HTTPMethod.HTTP_POST) Then
                'envoi des données au serveur
                Try
                    sw = New StreamWriter(r.GetRequestStream())
                    sw.Write(PostData)
                Catch ex As Exception
                    ' A failure while writing the request body is thrown, like an error met
                    ' while reading the response.
                    Throw New System.Exception("Erreur Internet : " & ex.Message, ex)
                Finally
                    ' Closing the writer completes the request body, so GetResponse below must
                    ' come after it.
                    If Not sw Is Nothing Then sw.Close()
                End Try

            End If

            Try
                ' Non-success status codes raise WebException in GetResponse, so this branch reads
                ' only normal replies.
                Dim resp As HttpWebResponse = r.GetResponse()
                sr = New StreamReader(resp.GetResponseStream())
                strReponseReadStreamFinal = sr.ReadToEnd
            Catch wex As WebException
                If wex.Response Is Nothing Then Throw New System.Exception(wex.Message)
                sr = New StreamReader(wex.Response.GetResponseStream)
                strReponseReadStreamFinal = sr.ReadToEnd
                Throw New System.Exception(strReponseReadStreamFinal)

            Finally
                ' The reader is closed on both the success path and the error-body path.
                If Not sr Is Nothing Then sr.Close()
            End Try
            Return strReponseReadStreamFinal
        End Function
        ''' <summary>
        ''' Member names double as HTTP verbs once their first five characters are dropped, so any
        ''' new member must keep the "HTTP_" prefix.
        ''' </summary>
        Public Enum HTTPMethod As Short
            HTTP_GET
            HTTP_POST
        End Enum
    End Class
End Module
