' Runs the client side of EBICS file upload (FUL) and file download (FDL) transactions, one
' function per transaction step. FUL_INI and then FUL_TRANSFER send a signed, encrypted file: the
' initialisation carries the signature data and transaction key, and each transfer request carries
' one segment from TabSegments. FDL_INI opens a download and keeps the first segment, FDL_TRANSFER
' fetches the remaining segments and hands the reassembled data to CFONB control, and RECEIPT
' acknowledges the download. Each step builds an ebicsRequest, signs it with
' Generate_AuthSignature, sends it through Verificate_And_Send and checks the reply with
' isValidResponse. All state between steps travels in the shared CLSTeletransmissionEBICS object.
Imports System.Security.Cryptography.Xml
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security


Imports WindowsApplication1.Classes_Teletransmission_EBICS
Imports WindowsApplication1.Crypto
Imports TurboDLL
Imports WindowsApplication1.Communication
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient
Imports Xceed.FileSystem
Imports Xceed.Zip
Imports Xceed.Compression
Imports Xceed.Compression.Formats
Imports Xceed.FtpsLib
Imports System.Xml.XPath
Imports TurboDLL.General
Partial Module Classes_Teletransmission_EBICS

	Public Function FUL_INI(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
		Dim Resultat As Integer = 0
		MyNotification(0, 10001, 0, TurboDLL.General.Traduire("Initialisation du transfert de fichier") & " " & Path.GetFileName(MyCLSTeletransmissionEBICS.NomFichier))

		Dim MyEbicsRequest As New ebicsRequest

		Dim Taille As Double
		Dim Msg, StrRequestXML, StrResponseXML, StrSql As String
		Dim StrPiecesJointes As String
		Dim b64Digest() As Byte
		Dim MySignatureUtilisateur As New UserSignatureData
		Dim Segment As Classes_Teletransmission_EBICS.ClsEBICSOrderData
		With MyEbicsRequest.body
			.DataTransfer.DataEncryptionInfo.authenticate = True
			' The digest version follows the client's configured encryption algorithm, and the
			' value identifies which bank encryption key the transaction key was encrypted with.
			.DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Version = MyCLSTeletransmissionEBICS.Client.AlgoEncryption

			.DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Algorithm = "http://www.w3.org/2001/04/xmlenc#sha256"

			.DataTransfer.DataEncryptionInfo.EncryptionPubKeyDigest.Value = GblClsZALDALIX.ZaldaLix_GenerateBankPubKeyDigest(MyCLSTeletransmissionEBICS, "Encr")


			' A ".sig" file beside the remittance file holds a user signature made beforehand,
			' stored as triple-DES-encrypted XML; without it the file is signed here.
			If File.Exists(MyCLSTeletransmissionEBICS.NomFichier & ".sig") Then
				MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Fichier envoyé en mode signature jointe"))
				MySignatureUtilisateur = DeserializeXMLToObject(TripleDesDecrypt(File.ReadAllBytes(MyCLSTeletransmissionEBICS.NomFichier & ".sig")), GetType(UserSignatureData))
				' The file's SHA-1 hash is converted to bytes and back to Base64 so that it can be
				' compared as text with each stored X509SKI, since byte arrays cannot be compared
				' directly with "<>".
				b64Digest = FromBase64(CalculHashSHA1Fichier(MyCLSTeletransmissionEBICS.NomFichier, ""))
				For Each MySignature As OrderSignatureData In MySignatureUtilisateur.OrderSignatureDataCollection
					' Each stored signature must carry this file's hash in its X509SKI field; on a
					' mismatch the stale .sig file is removed before the error is raised.
					If ToBase64(MySignature.X509Data.X509SKI) <> ToBase64(b64Digest) Then
						File.Delete(MyCLSTeletransmissionEBICS.NomFichier & ".sig")
						GestionExceptionEBICS(99999, TurboDLL.General.Traduire("Le fichier de signature ne correspond pas au fichier de remise."))
					End If
					' X509Data is cleared after the check so it is not serialized into the
					' signature data sent to the bank.
					MySignature.X509Data = Nothing
				Next
			Else
				Dim MySignature As New OrderSignatureData
				MySignature.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
				MySignature.UserID = MyCLSTeletransmissionEBICS.Client.UserId
				MySignature.SignatureVersion = MyCLSTeletransmissionEBICS.Client.AlgoSignature
				MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Scellement du fichier"))
				MySignature.SignatureValue = Generate_Signature(MyCLSTeletransmissionEBICS)
				MySignatureUtilisateur.OrderSignatureDataCollection.Add(MySignature)
			End If
			StrPiecesJointes = SerializeObjectToXML(MySignatureUtilisateur, GetType(UserSignatureData))
			Dim BytesPiecesJointes() As Byte = System.Text.Encoding.UTF8.GetBytes(StrPiecesJointes)
			' The serialized user signature is encrypted into a segment whose TransactionKey and
			' first entry fill the DataEncryptionInfo and SignatureData below.
			Segment = Generate_OrderData(BytesPiecesJointes, MyCLSTeletransmissionEBICS)
			Ecrit_Log_DEBUG(StrPiecesJointes)

			.DataTransfer.DataEncryptionInfo.TransactionKey = Segment.TransactionKey


			.DataTransfer.SignatureData.authenticate = True
			.DataTransfer.SignatureData.Value = Segment.TabSegments(0)

		End With

		With MyEbicsRequest.header
			.authenticate = True
			.mutable.TransactionPhase = TransactionPhaseType.Initialisation
			' The initialisation phase carries no segment number, so the element is cleared here.
			.mutable.SegmentNumber = Nothing
			' A fresh 32-byte nonce and the current timestamp make each initialisation request
			' unique for the server's replay check.
			.static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
			.static.Timestamp = Now
			.static.Product.InstituteID = "EXEMPLE SA"
			.static.Product.Language = "FR"
			.static.Product.Value = "SUITE ENTREPRISE"
			.static.OrderDetails.OrderType = OrderTType.FUL


			' Parameters with an empty name are skipped; every other parameter is passed unchanged
			' as a FUL order parameter.
			If Not MyCLSTeletransmissionEBICS.Parameters Is Nothing Then
				For Each Param As Parameter In MyCLSTeletransmissionEBICS.Parameters
					If Param.Name <> "" Then
						.static.OrderDetails.FULOrderParams.ParameterCollection.Add(Param)
					End If
				Next
			End If
			.static.OrderDetails.FULOrderParams.FileFormat.CountryCode = MyCLSTeletransmissionEBICS.FileCountry
			.static.OrderDetails.FULOrderParams.FileFormat.Value = (MyCLSTeletransmissionEBICS.FileFormat)


			' The order attribute depends on the same .sig test as the signature block above, so
			' both always agree on whether a pre-made signature was attached.
			If File.Exists(MyCLSTeletransmissionEBICS.NomFichier & ".sig") Then
				.static.OrderDetails.OrderAttribute = OrderAttributeType.OZHNN
			Else
				.static.OrderDetails.OrderAttribute = OrderAttributeType.DZHNN
			End If
			.static.OrderDetails.OrderID = MyCLSTeletransmissionEBICS.OrderId
			.static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
			.static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
			.static.UserID = MyCLSTeletransmissionEBICS.Client.UserId
			.static.BankPubKeyDigests = Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)
			.static.SecurityMedium = "0000"
			' The declared segment count must match the segments already prepared in TabSegments,
			' because FUL_TRANSFER sends exactly NumSegmentsTotal transfer requests.
			.static.NumSegments = MyCLSTeletransmissionEBICS.NumSegmentsTotal
		End With

		' Under EBICS the authentication signature covers the elements flagged authenticate, so it
		' is computed only after the header and body are complete; any later change to them would
		' invalidate it.
		MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)


		' Segment lengths are divided by 1000 and summed for the progress message, for example
		' segments of 1500 and 500 characters give 2 Ko.
		Taille = 0
		For i As Integer = 0 To MyCLSTeletransmissionEBICS.NumSegmentsTotal - 1
			Taille = Taille + MyCLSTeletransmissionEBICS.TabSegments(i).Length / 1000
		Next
		Msg = "Envoi du fichier " & Path.GetFileName(MyCLSTeletransmissionEBICS.NomFichier) & " (Taille compressée : " & Taille & " Ko)"


		MyNotification(0, 10002, 0, Msg)

		StrRequestXML = ""
		StrRequestXML = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))

		StrResponseXML = ""
		' Verificate_And_Send writes the server reply into StrResponseXML; a non-zero code is
		' reported together with that reply, while a rejected reply from isValidResponse is
		' reported with empty text.
		Resultat = Verificate_And_Send(StrRequestXML, MyCLSTeletransmissionEBICS, StrResponseXML, Nothing)
		If Resultat <> 0 Then
			GestionExceptionEBICS(Resultat, StrResponseXML)
		End If

		Resultat = isValidResponse(StrResponseXML, MyCLSTeletransmissionEBICS, MyEbicsRequest)
		If Resultat <> 0 Then
			GestionExceptionEBICS(Resultat, "")
		End If
		' Single quotes are doubled so that the identifiers fit inside the SQL string literals;
		' the profile matching this user, partner and server (HostID and URL) is marked OK.
		StrSql = "UPDATE SERV_EBICS_PROFIL SET STATUS = 'OK' WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") & "' AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"
		Dim Ret As Integer = 0
		' When the transmission module's database name is in glstBddSql, the query goes through
		' TurboDLL's database layer; otherwise it uses General.ExecuterRequete.
		If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
			Ret = TurboDLL.BaseDeDonnees.ExecuterRequete(StrSql, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
		Else
			Ret = General.ExecuterRequete(StrSql, "")
		End If

		Return Resultat

	End Function

	''' <summary>
	''' Sends the upload segments in order after FUL_INI; segment i (from 1) is TabSegments(i - 1),
	''' and only the last one is flagged lastSegment.
	''' </summary>
	Public Function FUL_TRANSFER(ByRef MyClsTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
		Dim EncodedData As String
		Dim UserSignature As String
		Dim Resultat As Integer = 0
		' A single retry counter is shared by all segments and never reset, so the check before
		' each increment allows MAX_RETRY_CLIENT + 1 retries per transfer; with a limit of 3, the
		' fifth failure returns its code.
		Dim NbretryClient As Integer = 0
		For i As Integer = 1 To MyClsTeletransmissionEBICS.NumSegmentsTotal
' Jumping back to this label rebuilds and resends the request for the current value of i without
' advancing the loop.
EnvoiSegment:
			MyNotification(0, 10002, 0, TurboDLL.General.Traduire("Envoi du segment") & " " & i & "/" & MyClsTeletransmissionEBICS.NumSegmentsTotal)
			Dim MyEbicsRequest As New ebicsRequest
			With MyEbicsRequest.body
				.DataTransfer.OrderData.Value = MyClsTeletransmissionEBICS.TabSegments(i - 1)
			End With

			With MyEbicsRequest.header
				.authenticate = True
				.mutable.SegmentNumber.lastSegment = IIf(i = MyClsTeletransmissionEBICS.NumSegmentsTotal, True, False)
				.mutable.SegmentNumber.Value = i
				.mutable.TransactionPhase = TransactionPhaseType.Transfer
				' Transfer requests identify the transaction only by HostID and TransactionID, so
				' the product block is dropped; TransactionID must already hold the transaction
				' opened by FUL_INI.
				.static.Product = Nothing
				.static.HostID = MyClsTeletransmissionEBICS.Serveur.HostId
				.static.TransactionID = MyClsTeletransmissionEBICS.TransactionID
			End With

			MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyClsTeletransmissionEBICS)
			EncodedData = ""
			EncodedData = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))
			UserSignature = ""
			' UserSignature receives the raw server reply, which is then validated and, for code
			' 61101, read for a segment number.
			Resultat = Verificate_And_Send(EncodedData, MyClsTeletransmissionEBICS, UserSignature, Nothing)

			If Resultat <> 0 Then
				GestionExceptionEBICS(Resultat, UserSignature)
			End If


			Resultat = isValidResponse(UserSignature, MyClsTeletransmissionEBICS, MyEbicsRequest)

			If Resultat <> 0 Then
				If NbretryClient > MAX_RETRY_CLIENT Then
					Return Resultat
				Else
					NbretryClient = NbretryClient + 1
				End If

				' Code 61101 makes the upload resume at the segment number the server returns;
				' code 90000 resends the same segment; any other code ends the transfer.
				If Resultat = 61101 Then
					i = Get_Segment_Number(UserSignature)
					GoTo EnvoiSegment
				ElseIf Resultat = 90000 Then
					GoTo EnvoiSegment
				Else
					Return Resultat
				End If
			End If

		Next

		Return Resultat
	End Function

	''' <summary>
	''' Deserializes an ebicsResponse and returns the segment number from its mutable header.
	''' </summary>
	Public Function Get_Segment_Number(ByRef StrResponseXML As String) As Integer
		Dim MyEbicsResponse As New ebicsResponse

		MyEbicsResponse = DeserializeXMLToObject(StrResponseXML, GetType(ebicsResponse))

		Get_Segment_Number = MyEbicsResponse.header.mutable.SegmentNumber.Value
	End Function

	''' <summary>
	''' Opens a download: the initialisation request has an empty body, and its reply brings the
	''' segment count, the first segment and the transaction key.
	''' </summary>
	Public Function FDL_INI(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

		Dim Resultat As Integer = 0
		Dim MyEbicsRequest As New ebicsRequest
		Dim SerializedObject, StrResponseXML As String

		With MyEbicsRequest.header
			.authenticate = True
			.mutable.TransactionPhase = TransactionPhaseType.Initialisation
			.mutable.SegmentNumber = Nothing
			.static.Nonce = GblClsZALDALIX.Generate_Nonce(32)
			.static.Timestamp = Now
			.static.Product.InstituteID = "EXEMPLE SA"
			.static.Product.Language = "FR"
			.static.Product.Value = "SUITE ENTREPRISE"
			.static.OrderDetails.OrderType = OrderTType.FDL
			.static.OrderDetails.FDLOrderParams.FileFormat.CountryCode = MyCLSTeletransmissionEBICS.FileCountry
			.static.OrderDetails.FDLOrderParams.FileFormat.Value = MyCLSTeletransmissionEBICS.FileFormat


			If Not MyCLSTeletransmissionEBICS.Parameters Is Nothing Then
				For Each Param As Parameter In MyCLSTeletransmissionEBICS.Parameters
					If Param.Name <> "" Then
						' The two date parameters, matched by their exact names, fill the FDL date
						' range instead of the parameter list; other named parameters are passed
						' as-is.
						If Param.Name = "DATE DE DEBUT" Then
							.static.OrderDetails.FDLOrderParams.DateRange.Start = Param.Value.Value
						ElseIf Param.Name = "DATE DE FIN" Then
							.static.OrderDetails.FDLOrderParams.DateRange.End = Param.Value.Value
						Else
							.static.OrderDetails.FDLOrderParams.ParameterCollection.Add(Param)
						End If
					End If
				Next
			End If
			.static.OrderDetails.OrderAttribute = OrderAttributeType.DZHNN
			.static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
			.static.PartnerID = MyCLSTeletransmissionEBICS.Client.PartnerId
			.static.UserID = MyCLSTeletransmissionEBICS.Client.UserId
			.static.BankPubKeyDigests = Generate_BankPubKeyDigest(MyCLSTeletransmissionEBICS)
			.static.SecurityMedium = "0000"
		End With

		' An empty body instance is set so that the serialized request still contains a body
		' element.
		MyEbicsRequest.body = New ebicsRequestbody

		MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)

		SerializedObject = ""
		SerializedObject = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))

		StrResponseXML = ""
		Resultat = Verificate_And_Send(SerializedObject, MyCLSTeletransmissionEBICS, StrResponseXML, Nothing)

		If Resultat <> 0 Then
			GestionExceptionEBICS(Resultat, StrResponseXML)
		End If

		Resultat = isValidResponse(StrResponseXML, MyCLSTeletransmissionEBICS, MyEbicsRequest)

		If Resultat <> 0 Then GestionExceptionEBICS(Resultat, "")

		Dim MyEbicsResponse As New ebicsResponse


		MyEbicsResponse = MyEbicsResponse.Deserialize(StrResponseXML)

		' The server's announced count drives FDL_TRANSFER, which can still raise it if the
		' announced last segment is not flagged as last.
		MyCLSTeletransmissionEBICS.NumSegmentsTotal = MyEbicsResponse.header.static.NumSegments
		' Segment 1 is appended here, so TabSegments must be empty before the call for the
		' segments to stay in order.
		MyCLSTeletransmissionEBICS.TabSegments.Add(MyEbicsResponse.body.DataTransfer.OrderData.Value)
		' The transaction key is kept for decrypting the order data once every segment has been
		' received.
		MyCLSTeletransmissionEBICS.TransactionKey = MyEbicsResponse.body.DataTransfer.DataEncryptionInfo.TransactionKey

		' When the first segment is already the last, the data is extracted and run through CFONB
		' control here and FDL_TRANSFER has nothing left to fetch.
		If MyEbicsResponse.header.mutable.SegmentNumber.lastSegment Then
			Dim doc As Byte() = Extraction_Order_Data(MyCLSTeletransmissionEBICS)
			Resultat = Controle_et_Decoupage_CFONB(MyCLSTeletransmissionEBICS, doc)

		End If

		'MIs à jour le statut dans la base
		Dim StrSql As String = "UPDATE SERV_EBICS_PROFIL SET STATUS = 'OK' WHERE USERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.UserId, "'", "''") & "' AND PARTNERID ='" & Replace(MyCLSTeletransmissionEBICS.Client.PartnerId, "'", "''") & "' AND ID_SERVEUR IN (SELECT ID_SERVEUR FROM SERV_EBICS WHERE HOSTID = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.HostId, "'", "''") & "' AND URL = '" & Replace(MyCLSTeletransmissionEBICS.Serveur.URL, "'", "''") & "');"
		Dim Ret As Integer = 0
		If glstBddSql IsNot Nothing AndAlso glstBddSql.Contains(SQLGetDbNameFromModule(Acces_Donnees.ListeModule.ModuleTransmission.BDD)) Then
			Ret = TurboDLL.BaseDeDonnees.ExecuterRequete(StrSql, Acces_Donnees.ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
		Else
			Ret = General.ExecuterRequete(StrSql, "")
		End If


		Return Resultat
	End Function

	Public Function FDL_TRANSFER(ByRef MyClsTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer

		Dim UserSignature As String

		Dim Resultat As Integer = 0

		' Counting starts at 2 because FDL_INI already stored segment 1.
		Dim i As Integer = 2
		Do Until i > MyClsTeletransmissionEBICS.NumSegmentsTotal
			MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Réception du segment") & " " & i & "/" & MyClsTeletransmissionEBICS.NumSegmentsTotal)
			Dim MyEbicsRequest As New ebicsRequest
			With MyEbicsRequest.header
				.authenticate = True
				.static.Product = Nothing
				.static.HostID = MyClsTeletransmissionEBICS.Serveur.HostId
				.static.TransactionID = MyClsTeletransmissionEBICS.TransactionID
				.mutable.SegmentNumber.Value = i
				' lastSegment is set on the request sent for the segment the client expects to be
				' final.
				.mutable.SegmentNumber.lastSegment = IIf(i = MyClsTeletransmissionEBICS.NumSegmentsTotal, True, False)
				.mutable.TransactionPhase = TransactionPhaseType.Transfer
			End With

			MyEbicsRequest.body = New ebicsRequestbody

			MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyClsTeletransmissionEBICS)

			Dim SerializedObject As String = ""
			SerializedObject = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))

			UserSignature = ""
			Resultat = Verificate_And_Send(SerializedObject, MyClsTeletransmissionEBICS, UserSignature, Nothing)

			If Resultat <> 0 Then
				GestionExceptionEBICS(Resultat, UserSignature)
			End If

			Resultat = isValidResponse(UserSignature, MyClsTeletransmissionEBICS, MyEbicsRequest)

			If Resultat <> 0 Then GestionExceptionEBICS(Resultat, "")

			Dim MyEbicsResponse As New ebicsResponse
			MyEbicsResponse = MyEbicsResponse.Deserialize(UserSignature)
			' Each segment is appended in the order received, which is the order the extraction
			' expects.
			MyClsTeletransmissionEBICS.TabSegments.Add(MyEbicsResponse.body.DataTransfer.OrderData.Value)

			If MyEbicsResponse.header.mutable.SegmentNumber.lastSegment Then
				' Downloads of more than two segments go through the big-file extraction and CFONB
				' path; smaller ones are decoded in memory as a byte array.
				If MyClsTeletransmissionEBICS.NumSegmentsTotal > 2 Then
					Resultat = Extraction_Order_Data_Big_File(MyClsTeletransmissionEBICS)
					Resultat = Controle_et_Decoupage_CFONB_BigFile(MyClsTeletransmissionEBICS)
				Else
					Dim doc As Byte() = Extraction_Order_Data(MyClsTeletransmissionEBICS)
					Resultat = Controle_et_Decoupage_CFONB(MyClsTeletransmissionEBICS, doc)
				End If

				' NumSegmentsTotal is set to the number of segments actually received before
				' returning.
				MyClsTeletransmissionEBICS.NumSegmentsTotal = i
				Return (Resultat)
			ElseIf i = MyClsTeletransmissionEBICS.NumSegmentsTotal And Not MyEbicsResponse.header.mutable.SegmentNumber.lastSegment Then
				MyClsTeletransmissionEBICS.NumSegmentsTotal += 1
			End If

			i += 1
		Loop

		Return Resultat


	End Function

	''' <summary>
	''' Ends a download transaction with a receipt-phase request that has no segment number and
	''' sends receipt code "0", the positive acknowledgement under EBICS.
	''' </summary>
	Public Function RECEIPT(ByRef MyCLSTeletransmissionEBICS As CLSTeletransmissionEBICS) As Integer
		Dim Resultat As Integer = 0
		Dim MyEbicsRequest As New ebicsRequest

		With MyEbicsRequest.header
			.authenticate = True
			.static.Product = Nothing
			.static.HostID = MyCLSTeletransmissionEBICS.Serveur.HostId
			.static.TransactionID = MyCLSTeletransmissionEBICS.TransactionID
			.mutable.SegmentNumber = Nothing
			.mutable.TransactionPhase = TransactionPhaseType.Receipt
		End With

		With MyEbicsRequest.body
			.TransferReceipt.authenticate = True
			.TransferReceipt.ReceiptCode = "0"
		End With

		Dim SerializedObject As String
		MyEbicsRequest.AuthSignature = Generate_AuthSignature(MyEbicsRequest, GetType(ebicsRequest), MyCLSTeletransmissionEBICS)

		SerializedObject = ""
		SerializedObject = SerializeObjectToXML(MyEbicsRequest, GetType(ebicsRequest))

		Dim StrResponseXML As String = ""
		Resultat = Verificate_And_Send(SerializedObject, MyCLSTeletransmissionEBICS, StrResponseXML, Nothing)

		If Resultat <> 0 Then
			GestionExceptionEBICS(Resultat, StrResponseXML)
		End If

		Resultat = isValidResponse(StrResponseXML, MyCLSTeletransmissionEBICS, MyEbicsRequest)

		If Resultat <> 0 Then GestionExceptionEBICS(Resultat, "")

		Return Resultat
	End Function

End Module
