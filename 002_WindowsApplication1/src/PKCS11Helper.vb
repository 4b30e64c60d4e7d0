' Finds X.509 certificates on hardware tokens through the PKCS#11 libraries listed in the
' application's INI file, checks a token PIN against one certificate, and signs EBICS data with
' the matching private key. GetListeAllCertificats builds the library list and calls
' GetListeCertificats once per library. That method loads the library with Pkcs11Interop, walks
' the token slots and returns certificate summaries that carry the library path and the Base64 DER
' bytes. EbicsSign finds its certificate by that Base64 text, calls isCodePinCorrect in a loop
' until the PIN is accepted, and then reloads the same library to log in and sign. Each routine
' loads and disposes its own library instance, shares only the factory set and the log path, and
' sends most failures to the log file rather than to the caller.
Imports TurboDLL
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports Net.Pkcs11Interop.HighLevelAPI
Imports Net.Pkcs11Interop.HighLevelAPI.MechanismParams
Imports Net.Pkcs11Interop.Common
Imports System.IO
Imports System.Net.Security
Imports System.Xml.Serialization

Public Class PKCS11Helper

    ''' <summary>
    ''' Log file used by log_i and log_e, placed in a "log" folder under the executable's directory.
    ''' Each call appends to it; the folder must already exist or the StreamWriter constructor
    ''' throws to the caller.
    ''' </summary>
    Private Shared CheminLog As String = IO.Path.Combine(Application.StartupPath, "log\logPKCS11.txt")
    ''' <summary>
    ''' One Pkcs11Interop factory set shared by every method. It creates library instances, object
    ''' attributes and mechanisms, so the objects it builds all belong to the same API flavour.
    ''' </summary>
    Private Shared Factories As New Pkcs11InteropFactories()

    ''' <summary>
    ''' Returns every qualifying token certificate from all PKCS#11 libraries found on disk. An
    ''' empty list means that none were found or that an exception was caught, and the cause is then
    ''' only in the log.
    ''' </summary>
    Public Shared Function GetListeAllCertificats(ByRef err As String) As List(Of CertPKCS11)

        Dim liste_certs As New List(Of CertPKCS11)

        Try

            ' Pour chaque DLL chargée de PKCS11

            Dim listeDLL As String = LireFichierINI(IniFile, "PKCS11", "PROVIDERS", "")

            ' The comparison is exact and case-sensitive, so only the literal "TRUE" enables the
            ' additions, and a missing key counts as "TRUE" through the default value. Each known
            ' path is appended with a trailing ";" only when InStr finds no copy of it already in
            ' the list.
            If LireFichierINI(IniFile, "PKCS11", "ADD_MISSING_PROVIDERS", "TRUE") = "TRUE" Then

                ' Les 4 lignes suivantes sont nécessaires pour Gemalto

                If InStr(listeDLL, "C:\Program Files\Gemalto\Classic Client\BIN\GCLIB.DLL") = 0 Then
                    listeDLL = listeDLL & "C:\Program Files\Gemalto\Classic Client\BIN\GCLIB.DLL;"
                End If

                If InStr(listeDLL, "C:\Program Files (x86)\Gemalto\Classic Client\BIN\GCLIB.DLL") = 0 Then
                    listeDLL = listeDLL & "C:\Program Files (x86)\Gemalto\Classic Client\BIN\GCLIB.DLL;"
                End If
                If InStr(listeDLL, "C:\WINDOWS\system32\CnfPkcs11v220.dll") = 0 Then
                    listeDLL = listeDLL & "C:\WINDOWS\system32\CnfPkcs11v220.dll;"
                End If
                If InStr(listeDLL, "C:\WINDOWS\system32\CnfPkcs11v220.x64.dll;") = 0 Then
                    listeDLL = listeDLL & "C:\WINDOWS\system32\CnfPkcs11v220.x64.dll;"
                End If

                ' DLL 3Skey
                If InStr(listeDLL, "C:\Program Files\3SkeyInstall\PDITokenInstall\lib\eToken.dll") = 0 Then
                    listeDLL = listeDLL & "C:\Program Files\3SkeyInstall\PDITokenInstall\lib\eToken.dll;"
                End If

                ' DLL Swift
                If InStr(listeDLL, "C:\Program Files\3skey\Safenet\pdi\eToken.dll") = 0 Then
                    listeDLL = listeDLL & "C:\Program Files\3skey\Safenet\pdi\eToken.dll;"
                End If
                If InStr(listeDLL, "C:\Program Files\Swift\Swift Token Client 2.0\PDITokenInstall\lib\eToken.dll") = 0 Then
                    listeDLL = listeDLL & "C:\Program Files\Swift\Swift Token Client 2.0\PDITokenInstall\lib\eToken.dll;"
                End If

                ' IDGO
                If InStr(listeDLL, "C:\Program Files (x86)\Gemalto\IDGo 800 PKCS#11\IDPrimePKCS11.dll") = 0 Then
                    listeDLL = listeDLL & "C:\Program Files (x86)\Gemalto\IDGo 800 PKCS#11\IDPrimePKCS11.dll;"
                End If

                ' Yubikey
                If InStr(listeDLL, "C:\Windows\System32\eTPKCS11.dll") = 0 Then
                    listeDLL = listeDLL & "C:\Windows\System32\eTPKCS11.dll;"
                End If

                ' The merged list is written back to the INI file, so the added paths stay in
                ' PROVIDERS for later runs even if ADD_MISSING_PROVIDERS is changed afterwards.
                EcrireFichierINI(IniFile, "PKCS11", "PROVIDERS", listeDLL)

            Else
                log_i("Pas d'ajout de provider : ADD_MISSING_PROVIDERS != TRUE dans la rubrique [PKCS11]")
            End If


            Dim liste_dll_pkcs11 As New List(Of String)

            ' Split on ";" leaves an empty last entry when the list ends with a separator, and
            ' File.Exists returns False for an empty path, so that entry is dropped. Paths that do
            ' not exist on this machine are skipped in the same way.
            For Each cheminCompletDLL In Split(listeDLL, ";")
                Try
                    If File.Exists(cheminCompletDLL) Then
                        liste_dll_pkcs11.Add(cheminCompletDLL)
                    End If
                Catch ex As Exception
                    log_e(String.Format("GetListeAllCertifcats > Impossible de lire le fichier '{0}'", cheminCompletDLL))
                End Try

            Next

            ' This exception is caught by the outer Catch of this same method, so the caller does
            ' not receive it and gets an empty list, with the reason written to the log.
            If liste_dll_pkcs11.Count = 0 Then
                log_e("Aucune DLL PKCS11 trouvée sur le poste (parmi la liste contenue dans le champ PROVIDERS de la rubrique [PKCS11] du BP_ETEW.ini)")
                Throw New Exception("Aucun certificat matériel connu n'a été trouvé. " & vbCrLf & _
                                    "Veuillez contacter le service technique de votre banque.")
            End If


            ' Pour chaque dll pkcs11
            For Each DLL_PKCS11 In liste_dll_pkcs11
                err = String.Empty
                Dim certs As List(Of CertPKCS11) = GetListeCertificats(DLL_PKCS11, err)

                ' Ajouter les certificats matériels éventuels à la liste d'origine
                liste_certs.AddRange(certs)

                ' Remonter l'erreur (non fatale) en log
                If Not String.IsNullOrEmpty(err) Then
                    log_e(String.Format("GetListeCertificats > {0}", err))
                End If
            Next

        Catch ex As Exception
            ' Any failure in building the list ends here, but certificates already gathered from
            ' earlier libraries are still returned.
            log_e(String.Format("GetListeAllCertificats > {0} {1}", ex.Message, ex.StackTrace))
        End Try

        Return liste_certs

    End Function

    ''' <summary>
    ''' Loads a single PKCS#11 library and returns summaries of the certificates on its inserted
    ''' tokens whose RSA key is at least 2048 bits. Errors in one slot or one certificate are logged
    ''' and skipped, so the other slots and certificates are still read; a failure to load the
    ''' library leaves the list empty.
    ''' </summary>
    Public Shared Function GetListeCertificats(ByVal cheminDLLPKCS11 As String, err As String) As List(Of CertPKCS11)

        Dim liste_certs As New List(Of CertPKCS11)

        Dim pkcs11 As IPkcs11Library = Nothing
        Dim session As ISession = Nothing

        ' Two slot lists are used: slots_avec_token holds only slots with a token present, and
        ' slots_with_token holds every slot. The difference between them is collected in
        ' slots_without_token.
        Dim slots_avec_token As New List(Of ISlot)

        Dim slots_with_token As New List(Of ISlot)
        Dim slots_without_token As New List(Of ISlot)

        Dim nbSlots As Integer, nbSlotsTotal As Integer
        Dim infosSlot As String

        Try

            pkcs11 = Factories.Pkcs11LibraryFactory.LoadPkcs11Library(Factories, cheminDLLPKCS11, AppType.MultiThreaded)

            ' Récupération des slots avec et sans token
            slots_avec_token = pkcs11.GetSlotList(SlotsType.WithTokenPresent)
            slots_with_token = pkcs11.GetSlotList(SlotsType.WithOrWithoutTokenPresent)

            ' Calculer la liste des slots sans token
            For Each slot_with_token In slots_with_token
                ' A slot that appears in the full list but not in the token-present list has no
                ' token inserted.
                If Not slots_avec_token.Contains(slot_with_token) Then
                    slots_without_token.Add(slot_with_token)
                End If
            Next

            ' The checks run in this order. If there are slots but none holds a token, the message
            ' is "Token non inséré". "Aucun slot trouvé" is reached only when the library reports
            ' no slots at all. Either exception goes to the outer Catch and is logged as ERR_03.
            If (slots_avec_token Is Nothing OrElse slots_avec_token.Count = 0) AndAlso slots_without_token.Count > 0 Then
                Throw New Exception("Token non inséré")
            End If

            If slots_with_token Is Nothing OrElse slots_with_token.Count = 0 Then
                Throw New Exception("Aucun slot trouvé")
            End If

            nbSlots = 0
            ' nbSlots and nbSlotsTotal only feed the "slot n/total" text in the error logs. For
            ' example, the second of three token slots is logged as "slot 2/3".
            nbSlotsTotal = slots_avec_token.Count

            ' Informations sur le token inséré
            infosSlot = String.Empty

            ' Each slot has its own Try, so a failure on one token (ERR_02) does not stop the scan
            ' of the others.
            For Each slot In slots_avec_token

                ' Debug : afficher les infos du slot
                infosSlot = GetInfosSlot(slot)

                ' Récupérer les informations du token / slot
                Dim infosSlotInfo = slot.GetSlotInfo()

                nbSlots += 1

                Try

                    Dim infosToken As ITokenInfo = Nothing

                    Try
                        ' Two specific return values (224 and 225) are tolerated and leave
                        ' infosToken as Nothing, so the slot is skipped at the Continue For below.
                        ' Any other PKCS#11 error is wrapped and ends this slot with ERR_02.
                        infosToken = slot.GetTokenInfo()
                    Catch ex As Pkcs11Exception
                        If ex.RV <> 225 AndAlso ex.RV <> 224 Then
                            Throw New Exception(String.Format("GetTokenInfo > Erreur > {0} {1}", ex.Message, ex.StackTrace))
                        End If
                    End Try

                    If infosToken Is Nothing Then
                        Continue For
                    End If

                    ' A read-only session is enough here because the scan only reads public
                    ' certificate objects and never logs in. The session is closed in the Finally
                    ' block through CloseAllSessions.
                    session = slot.OpenSession(SessionType.ReadOnly)

                    Dim certificateSearchAttributes As New List(Of IObjectAttribute)()
                    ' The search template matches on object class alone, so every certificate
                    ' object on the token is returned, whatever its type or label.
                    certificateSearchAttributes.Add(Factories.ObjectAttributeFactory.Create(CKA.CKA_CLASS, CULng(CKO.CKO_CERTIFICATE)))

                    ' Recherche des certificats avec cet objet comme critere
                    Dim certObjectHandles As List(Of IObjectHandle) = session.FindAllObjects(certificateSearchAttributes)

                    Dim idcert As Integer = 0, nbCertificatsTotal = certObjectHandles.Count

                    For Each certObjectHandle In certObjectHandles

                        ' idcert counts from 1 only for the ERR_01 log line, for example "Id =
                        ' 2/5".
                        idcert += 1

                        Try
                            ' Refrain from requesting individual must return attributes because sum of their sizes
                            ' may exceed maximum message size possible to send to the PKCS#11 library. It's best
                            ' to request this attribute alone.
                            Dim valueAttributes As New List(Of CKA)()
                            valueAttributes.Add(CKA.CKA_VALUE)

                            ' Get value of specified attribute for the given key (certificate)
                            Dim values As List(Of IObjectAttribute) = session.GetAttributeValue(certObjectHandle, valueAttributes)

                            ' Calcul du nombre d'essais possibles
                            Dim NbTentativesRestantes As Integer = 3

                            ' Remaining PIN tries are derived from the token flags, checked in
                            ' this order: count low gives 2, final try gives 1, locked gives 0,
                            ' and no flag gives 3. A locked token whose label or manufacturer id
                            ' contains one of the two lowercase substrings tested below still
                            ' reports 3.
                            With infosToken.TokenFlags
                                If .UserPinCountLow Then
                                    NbTentativesRestantes = 2
                                ElseIf .UserPinFinalTry Then
                                    NbTentativesRestantes = 1
                                ElseIf .UserPinLocked Then

                                    If infosToken.Label.ToLower.Contains("swift") OrElse infosToken.ManufacturerId.ToLower.Contains("safenet") Then
                                        NbTentativesRestantes = 3
                                    Else
                                        NbTentativesRestantes = 0
                                    End If

                                Else
                                    NbTentativesRestantes = 3
                                End If
                            End With

                            ' Only CKA_VALUE was requested, so the first element holds the
                            ' certificate's DER encoding, which X509Certificate2 parses directly.
                            Dim rawData As Byte() = values(0).GetValueAsByteArray()

                            Dim cert As X509Certificate2 = New X509Certificate2(rawData)

                            Dim isKeyLargeEnough As Boolean = True

                            ' Certificates whose public key is under 2048 bits are dropped
                            ' silently. For example, a 1024-bit RSA certificate never appears in
                            ' the list and is not logged.
                            If cert.PublicKey.Key.KeySize < 2048 Then
                                isKeyLargeEnough = False
                            End If

                            If isKeyLargeEnough Then
                                Dim cert_PKCS11 As New CertPKCS11

                                With cert_PKCS11
                                    .CommonName = GetCommonName(cert.SubjectName.Name)
                                    ' RawData is the Base64 of the DER bytes. isCodePinCorrect and
                                    ' EbicsSign find the same certificate on the token again by
                                    ' comparing this exact string.
                                    .RawData = Convert.ToBase64String(cert.RawData)
                                    .ExpirationDate = cert.NotAfter

                                    Dim issuerName As String = GetCommonName(cert.IssuerName.Name)
                                    ' When the issuer has no CN, the O value is used instead. If
                                    ' neither exists, IssuerName stays empty.
                                    If String.IsNullOrEmpty(issuerName) Then
                                        issuerName = GetObjectName(cert.IssuerName.Name)
                                    End If

                                    .IssuerName = issuerName
                                    .NumeroSerie = cert.SerialNumber
                                    .NbTentativesRestantes = NbTentativesRestantes
                                    .CheminDLL = cheminDLLPKCS11
                                    .SlotInfo = infosSlotInfo
                                End With

                                ' Eviter les doublons
                                If Not liste_certs.Contains(cert_PKCS11) Then
                                    liste_certs.Add(cert_PKCS11)
                                End If
                            End If


                        Catch ex As Exception

                            log_e(String.Format("ERR_01 avec la DLL {0}, slot {1}/{2}", cheminDLLPKCS11, nbSlots, nbSlotsTotal))
                            log_e(String.Format("ERR_01 : Infos slot : {0}", infosSlot))
                            log_e(String.Format("ERR_01 lors du balayage dans la liste des certObjectHandles (Id = {0}/{1}) : {2} {3}", idcert, nbCertificatsTotal, ex.Message, ex.StackTrace))
                        End Try

                    Next
                Catch ex As Exception
                    log_e(String.Format("ERR_02 avec la DLL {0}, slot {1}/{2}", cheminDLLPKCS11, nbSlots, nbSlotsTotal))
                    log_e(String.Format("ERR_02 : Infos slot : {0}", infosSlot))
                    log_e(String.Format("ERR_02 lors du balayage par slot : {0} {1}", ex.Message, ex.StackTrace))
                End Try

            Next

        Catch ex As Exception
            log_e(String.Format("ERR_03 avec la DLL {0} : {1} {2}", cheminDLLPKCS11, ex.Message, ex.StackTrace))
        Finally

            ' Cleanup runs on every path. Sessions on each token slot are closed before the
            ' library is disposed, and each step has its own Try so that one failure does not
            ' prevent the rest of the cleanup.
            If slots_avec_token IsNot Nothing Then
                For Each slot In slots_avec_token
                    Try
                        slot.CloseAllSessions()
                    Catch ex As Exception
                        Dim err2 As String = ex.Message & ex.StackTrace
                    End Try
                Next
            End If

            If pkcs11 IsNot Nothing Then
                Try
                    pkcs11.Dispose()
                Catch ex As Exception
                    Dim err2 As String = ex.Message & ex.StackTrace
                End Try
            End If
        End Try

        Return liste_certs

    End Function

    ''' <summary>
    ''' Returns True only when a login with Password_Materiel succeeds on the token that holds the
    ''' certificate whose Base64 DER equals CertRawData. A wrong PIN returns False. A locked PIN
    ''' also sets isPinLocked and returns False. A missing certificate, a missing library or any
    ''' other error is logged and also returns False.
    ''' </summary>
    Public Shared Function isCodePinCorrect(CheminDLL As String, Password_Materiel As String, CertRawData As String, ByRef isPinLocked As Boolean) As Boolean

        Dim slots As List(Of ISlot) = Nothing
        Dim pkcs11 As IPkcs11Library = Nothing
        Dim session As ISession = Nothing

        Try

            Dim certFoundAndSigned As Boolean = False

            ' The existence check gives a readable "introuvable" message in the log instead of a
            ' library loading error.
            If Not IO.File.Exists(CheminDLL) Then
                Throw New Exception(String.Format("DLL {0} introuvable", CheminDLL))
            End If

            pkcs11 = Factories.Pkcs11LibraryFactory.LoadPkcs11Library(Factories, CheminDLL, AppType.MultiThreaded)

            ' AJOUT TEST SWIFT
            slots = pkcs11.GetSlotList(SlotsType.WithTokenPresent)

            Dim libraryInfo As ILibraryInfo = pkcs11.GetInfo()

            ' An empty slot list is only logged. The loop below then does nothing, and the method
            ' ends at CERTIFICATE_NOT_FOUND.
            If slots Is Nothing OrElse slots.Count = 0 Then
                log_e("Aucun slot avec token trouvé")
            End If

            For Each slot In slots

                Dim infosToken As ITokenInfo = Nothing

                Try
                    infosToken = slot.GetTokenInfo()
                Catch ex As Pkcs11Exception
                    ' The same two tolerated return values as in GetListeCertificats make the slot
                    ' be skipped. Any other PKCS#11 error goes to the outer Catch, which logs it
                    ' and returns False.
                    If ex.RV <> 225 AndAlso ex.RV <> 224 Then
                        Throw
                    End If
                End Try

                If infosToken Is Nothing Then
                    Continue For
                End If

                session = slot.OpenSession(SessionType.ReadOnly)

                Dim infosSlot = slot.GetTokenInfo()

                Dim certificateSearchAttributes As New List(Of IObjectAttribute)()
                certificateSearchAttributes.Add(Factories.ObjectAttributeFactory.Create(CKA.CKA_CLASS, CULng(CKO.CKO_CERTIFICATE)))

                ' Recherche des certificats avec cet objet comme critere
                Dim certs As List(Of IObjectHandle) = session.FindAllObjects(certificateSearchAttributes)

                For Each cert In certs

                    ' Refrain from requesting individual must return attributes because sum of their sizes
                    ' may exceed maximum message size possible to send to the PKCS#11 library. It's best
                    ' to request this attribute alone.
                    Dim valueAttributes As New List(Of CKA)()
                    valueAttributes.Add(CKA.CKA_VALUE)

                    ' Get value of specified attribute for the given key (certificate)
                    Dim values As List(Of IObjectAttribute) = session.GetAttributeValue(cert, valueAttributes)

                    Dim rawData As Byte() = values(0).GetValueAsByteArray()

                    Dim str_raw_data = Convert.ToBase64String(rawData)

                    ' The certificate is identified by comparing its full Base64 DER text. Because
                    ' this comparison is on the certificate and not on the token label, the right
                    ' token is found even when several are inserted.
                    If str_raw_data.Equals(CertRawData) Then

                        Try

                            ' Logging in as the normal user is the PIN test itself. Logout right
                            ' away leaves the session unauthenticated, and the Finally block then
                            ' closes it, so the method has no lasting effect other than the try
                            ' counter kept on the token.
                            session.Login(CKU.CKU_USER, Password_Materiel)
                            session.Logout()
                            Return True

                        Catch ex As Pkcs11Exception
                            log_e("===============================================================")
                            log_e(String.Format("CheminDLL = {0}", CheminDLL))
                            log_e(String.Format("CertRawData = {0}", CertRawData))
                            log_e("Erreur de l'accès au certificat PKCS11 avec le mot de passe renseigné : " & ex.Message & ex.StackTrace)
                            log_e("===============================================================")

                            If ex.RV.Equals(CKR.CKR_PIN_INCORRECT) Then
                                Return False
                            ElseIf ex.RV.Equals(CKR.CKR_PIN_LOCKED) Then
                                isPinLocked = True
                                Return False
                            Else
                                ' Return codes other than a wrong or locked PIN are rethrown as a
                                ' plain exception. The outer Catch turns that into False, so the
                                ' caller cannot tell them apart from a wrong PIN, except through
                                ' the log.
                                Throw New Exception(ex.Message)
                            End If

                        End Try

                    End If

                Next

            Next

            If Not certFoundAndSigned Then
                log_e("Certificat non trouvé")
                Throw New Exception("CERTIFICATE_NOT_FOUND")
            End If

            Return False

        Catch ex As Exception
            log_e("Erreur lors du test du code PIN : " & ex.Message & ex.StackTrace)
            Return False
        Finally

            If slots IsNot Nothing Then
                For Each slot In slots
                    Try
                        slot.CloseAllSessions()
                    Catch ex As Exception
                    End Try
                Next
            End If

            If pkcs11 IsNot Nothing Then
                Try
                    pkcs11.Dispose()
                Catch ex As Exception
                End Try
            End If
        End Try

    End Function

    Public Function Signer(strStringToSign As String, _
                               InfosCert As String, _
                               Password As String, _
                               ByRef isPasswordCorrect As Boolean, _
                               ByRef err As String) As String

        Dim Signature As String = String.Empty

        Dim fichierEnAttente As Boolean = False

        Try


        Catch ex As Exception
            err = ex.Message & ex.StackTrace
        End Try

    End Function

    ''' <summary>
    ''' Treats the text as a hash when it is exactly 44 characters of valid Base64. For example, a
    ''' 32-byte digest encodes as 44 characters ending in one "=", while a 20-byte digest gives 28
    ''' characters and fails the length test.
    ''' </summary>
    Private Shared Function IsHashValue(dataToSign As String) As Boolean

        If dataToSign.Length() <> 44 Then
            Return False
        End If

        Try
            Dim b = System.Convert.FromBase64String(dataToSign)
            Return True
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds a multi-line text with the slot id, the description and three slot flags, framed by
    ''' dashed lines. GetListeCertificats keeps it only to add to its error log lines. If reading
    ''' the slot fails, the text is empty and the failure is logged.
    ''' </summary>
    Private Shared Function GetInfosSlot(slot As ISlot) As String

        Dim info As String = String.Empty

        Try
            Dim str As New StringBuilder
            str.Append("--------------------------------------------------------")
            str.AppendLine("")

            ' Récupérer les informations du token / slot
            Dim infosSlotInfo = slot.GetSlotInfo()

            ' -------------------------------------------------------------------------------------------
            Dim Id = infosSlotInfo.SlotId
            Dim descr = infosSlotInfo.SlotDescription
            Dim flags = infosSlotInfo.SlotFlags

            str.AppendLine(String.Format("SlotId = {0}, ", Id))
            str.AppendLine(String.Format("Description = {0}, ", descr))
            str.AppendLine("Flags :")
            str.AppendLine(String.Format("    - HardwareSlot = {0}", flags.HardwareSlot))
            str.AppendLine(String.Format("    - RemovableDevice = {0} ", flags.RemovableDevice))
            str.AppendLine(String.Format("    - TokenPresent = {0}", flags.TokenPresent))

            str.AppendLine("")
            str.AppendLine("--------------------------------------------------------")
            info = str.ToString
        Catch ex As Exception
            log_e(String.Format("GetInfosSlot > Erreur > {0} {1}", ex.Message, ex.StackTrace))
        End Try

        Return info

    End Function

    ''' <summary>
    ''' Returns the value of the first "CN=" part of a distinguished name, or "" if none is found.
    ''' For example, "CN=Test User, O=Example, C=FR" gives "Test User". Only the text between the
    ''' first and the second "=" is kept, and a name with no CN gives "".
    ''' </summary>
    Private Shared Function GetCommonName(FullName As String) As String

        Dim cn As String = ""

        Try
            Dim values() As String = FullName.Split(",")
            For Each v In values
                If v.Trim.StartsWith("CN=") Then
                    cn = v.Split("=")(1).Trim
                    Exit For
                End If
            Next
        Catch ex As Exception
            log_e("GetCommonName > Erreur > Erreur lors de la récupération du common Name : " & ex.Message)
        End Try

        Return cn

    End Function

    ''' <summary>
    ''' Same parsing as GetCommonName, but for the first "O=" part. For example, "OU=Unit,
    ''' O=Example" gives "Example", because the test is StartsWith("O=") on the trimmed part, so
    ''' "OU=" does not match.
    ''' </summary>
    Private Shared Function GetObjectName(FullName As String) As String

        Dim cn As String = ""

        Try
            Dim values() As String = FullName.Split(",")
            For Each v In values
                If v.Trim.StartsWith("O=") Then
                    cn = v.Split("=")(1).Trim
                    Exit For
                End If
            Next
        Catch ex As Exception
            log_e("GetObjectName > Erreur > Erreur lors de la récupération du common Name : " & ex.Message)
        End Try

        Return cn

    End Function

    Public Shared Sub log_i(ByVal msg As String)
        ' Each call opens the file in append mode with code page 1252, writes one line and closes
        ' it. The stamp holds only the day, in dd/MM/yyyy form, so lines logged on the same day
        ' cannot be ordered by time.
        Using fLog As New StreamWriter(CheminLog, True, Encoding.GetEncoding(1252))
            fLog.WriteLine(String.Format("{0} [INF] {1}", DateTime.Now.ToString("dd/MM/yyyy"), msg))
        End Using
    End Sub

    Private Shared Sub log_e(ByVal msg As String)
        Using fLog As New StreamWriter(CheminLog, True, Encoding.GetEncoding(1252))
            fLog.WriteLine(String.Format("{0} [ERR] {1}", DateTime.Now.ToString("dd/MM/yyyy"), msg))
        End Using
    End Sub

    ''' <summary>
    ''' Signs bFilesansCRLF with the token certificate whose Base64 DER equals
    ''' params_Sign.Certificate and places the result in signature. It returns 0 when the signing
    ''' path completes and 61099 when any exception reaches the outer Catch, with the details
    ''' written to the log.
    ''' </summary>
    Friend Shared Function EbicsSign(isHash As Boolean, params_Sign As Classes_Teletransmission_EBICS.CLSParamCertificat, bFilesansCRLF() As Byte, Password_Materiel As String, ByRef signature As Byte(), Optional ByVal frmSignature As FormSignature = Nothing) As Integer

        Dim err As String = String.Empty

        Dim code_erreur As Integer = 0

        ' Objet pkcs11Interop
        Dim pkcs11 As IPkcs11Library = Nothing

        Dim pkcs11Slots As List(Of ISlot) = Nothing

        Try

            ' 1. Récupération de la liste des certificats matériels disponibles sur le poste

            Dim listeCertifs As List(Of CertPKCS11) = GetListeAllCertificats(err)

            If Not String.IsNullOrEmpty(err) Then
                Throw New Exception(err)
            End If

            ' 2. Rechercher le certificat matériel recu en paramètre dans la liste des certificats disponibles sur le poste

            Dim certSign As CertPKCS11 = Nothing

            For Each cert In listeCertifs

                ' The match is an exact string comparison of the Base64 DER produced by
                ' GetListeCertificats, so the parameter must use the same encoding, with no line
                ' breaks.
                If cert.RawData.Equals(params_Sign.Certificate) Then
                    certSign = cert
                    Exit For
                End If

            Next

            If certSign Is Nothing Then
                Throw New Exception("CERTIFICATE_NOT_FOUND")
            End If

            ' Avec ces informations, on doit pouvoir effectuer une signature PKCS11

            Dim codePinCorrect As Boolean = False, isPinLocked As Boolean = False, nbEssaisPIN As Integer = 0

            ' nbEssaisPIN counts the attempts. After each failure, either GestionExceptionEBICS is
            ' called with 103 when there is no form, or the user is asked again through the form.
            ' On the third failure, GestionExceptionEBICS is called with 100001. For example: the
            ' first attempt fails, the dialog shows "essai 1/3", a new password is read, and the
            ' loop runs again.
            While Not codePinCorrect

                nbEssaisPIN += 1 : codePinCorrect = isCodePinCorrect(certSign.CheminDLL, Password_Materiel, certSign.RawData, isPinLocked)

                If Not codePinCorrect Then

                    If frmSignature Is Nothing Then
                        Classes_Teletransmission_EBICS.GestionExceptionEBICS(103, "Mot de passe incorrect")
                    Else

                        'Demande de confirmation du mot de passe via la boite de dialogue  ( nouvelle tentative : 1 / 3 ) ...
                        Dim MyModaleMsg As New ClsModalMsgBox("Mot de passe erroné", String.Format("Mot de passe erroné (essai {0}/{1})", nbEssaisPIN, 3), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        frmSignature.ShowModalMsgBoxDialog(MyModaleMsg)

                        ' This is a two-phase handshake through gBlnAttenteForm. The first wait
                        ' polls every 100 ms until the form clears the flag after the message box.
                        ' The flag is then set again, and the second wait lasts until the form
                        ' clears it after the password dialog, whose DialogResult is read below.
                        While frmSignature.gBlnAttenteForm
                            System.Threading.Thread.Sleep(100)
                        End While

                        frmSignature.gBlnAttenteForm = True
                        While frmSignature.gBlnAttenteForm
                            System.Threading.Thread.Sleep(100)
                        End While


                        Select Case frmSignature.MyFormPassword.DialogResult
                            Case DialogResult.OK
                                Password_Materiel = frmSignature.MyFormPassword.Password_Form
                            Case Else
                                Classes_Teletransmission_EBICS.GestionExceptionEBICS(100001, Traduire("Annulation Utilisateur"))
                        End Select

                    End If

                End If

                If Not codePinCorrect AndAlso nbEssaisPIN = 3 Then
                    Classes_Teletransmission_EBICS.GestionExceptionEBICS(100001, Traduire("Nombre maximum de tentatives atteint"))
                End If

            End While

            ' The library is loaded again here because isCodePinCorrect disposed its own instance.
            ' certSign.CheminDLL makes sure that the same library that listed the certificate is
            ' used.
            pkcs11 = Factories.Pkcs11LibraryFactory.LoadPkcs11Library(Factories, certSign.CheminDLL, AppType.MultiThreaded)

            Dim session As ISession = Nothing

            ' 2.16.840.1.101.3.4.2.1

            pkcs11Slots = pkcs11.GetSlotList(SlotsType.WithTokenPresent)

            For Each slot In pkcs11Slots

                Dim infosToken As ITokenInfo = Nothing

                Try
                    ' As in the other methods, the two tolerated return values skip the slot. Any
                    ' other error is logged with its code and rethrown, and the outer Catch then
                    ' gives 61099.
                    infosToken = slot.GetTokenInfo()
                Catch ex As Pkcs11Exception
                    If ex.RV <> 225 AndAlso ex.RV <> 224 Then
                        log_e(String.Format("Erreur lors de la récupération des informations du slot ({0}) : {1} {2}", ex.RV, ex.Message, ex.StackTrace))
                        Throw
                    End If
                End Try

                If infosToken Is Nothing Then
                    Continue For
                End If

                ' The session must be opened before the certificate search below, and Login and
                ' Sign both depend on it. The Finally block closes it on every slot.
                session = slot.OpenSession(SessionType.ReadWrite)

                'Read
                Dim certificateSearchAttributes = New List(Of IObjectAttribute)()
                certificateSearchAttributes.Add(Factories.ObjectAttributeFactory.Create(CKA.CKA_CLASS, CKO.CKO_CERTIFICATE))

                ' Recherche des certificats avec cet objet comme critere
                Dim certs As List(Of IObjectHandle) = session.FindAllObjects(certificateSearchAttributes)

                For Each cert In certs

                    Dim valueAttributes As New List(Of CKA)()
                    valueAttributes.Add(CKA.CKA_VALUE)

                    ' Get value of specified attribute for the given key (certificate)
                    Dim values As List(Of IObjectAttribute) = session.GetAttributeValue(cert, valueAttributes)

                    Dim rawData As Byte() = values(0).GetValueAsByteArray()

                    Dim str_raw_data = Convert.ToBase64String(rawData)

                    If str_raw_data.Equals(certSign.RawData) Then

                        ' Set R/W session as a normal user.
                        Try
                            session.Login(CKU.CKU_USER, Password_Materiel)
                        Catch ex As Exception
                            Throw New Exception("Erreur lors du login : " & ex.Message & ex.StackTrace)
                        End Try

                        ' Contenu
                        Dim data() As Byte = bFilesansCRLF

                        'signature
                        Dim mechanism As IMechanism = Nothing

                        Dim hashOid As String = "SHA256"

                        ' With isHash, the caller supplies a digest that is already computed. It
                        ' is wrapped in a DigestInfo below and signed with raw CKM_RSA_PKCS.
                        ' Otherwise the token itself hashes the full data under
                        ' CKM_SHA256_RSA_PKCS.
                        If isHash Then
                            mechanism = Factories.MechanismFactory.Create(CKM.CKM_RSA_PKCS)
                        Else
                            mechanism = Factories.MechanismFactory.Create(CKM.CKM_SHA256_RSA_PKCS)
                        End If

                        Dim searchAttributes As New List(Of IObjectAttribute)()
                        searchAttributes.Add(Factories.ObjectAttributeFactory.Create(CKA.CKA_CLASS, CKO.CKO_PRIVATE_KEY))
                        ' The private key search uses CKA_CLASS = private key together with the
                        ' CKA_ID value read from the matching certificate object. The key is
                        ' therefore tied to the certificate by a shared id, not by its position in
                        ' the list.
                        searchAttributes.Add(Factories.ObjectAttributeFactory.Create(CKA.CKA_ID, session.GetAttributeValue(cert, New List(Of CKA) From {CKA.CKA_ID})(0).GetValueAsByteArray()))

                        Dim keys As List(Of IObjectHandle) = session.FindAllObjects(searchAttributes)

                        Dim key As IObjectHandle = Nothing

                        ' The private key is the one whose CKA_ID is the certificate's, whatever
                        ' the order in which the token returns its objects.
                        If keys.Count = 0 Then
                            Throw New Exception("PRIVATE_KEY_NOT_FOUND")
                        Else
                            key = keys(0)
                        End If

                        Try

                            If isHash Then
                                ' The DigestInfo carries the algorithm identifier for the given
                                ' OID followed by the hash bytes. CKM_RSA_PKCS applies only the
                                ' padding, so without this wrapping the signature would not
                                ' contain the algorithm identifier that a verifier reads.
                                data = CreateDigestInfo(data, "2.16.840.1.101.3.4.2.1")
                            End If

                            signature = session.Sign(mechanism, key, data)

                        Catch ex As Exception
                            log_e(String.Format("Erreur lors de la signature {0} : ", If(isHash, "du hash", "de la donnée")) & ex.Message & ex.StackTrace)
                            Throw
                        End Try

                        ' Logout happens only after a successful Sign. When Sign throws, the error
                        ' goes up to the outer Catch, and the Finally block's CloseAllSessions
                        ' ends the session.
                        session.Logout()

                        Return code_erreur

                    End If


                Next

            Next

        Catch ex As Exception
            ' Every failure on this path, including CERTIFICATE_NOT_FOUND, PRIVATE_KEY_NOT_FOUND
            ' and login errors, is reduced to the single code 61099. The details remain only in
            ' the log.
            log_e(String.Format("EbicsSign > {0} {1}", ex.Message, ex.StackTrace))
            If Not String.IsNullOrEmpty(err) Then
                log_e(String.Format("Erreur remontée = {0}", err))
            End If
            code_erreur = 61099
        Finally
            ' The same cleanup order as in the other methods: close the sessions on each slot,
            ' then dispose the library, swallowing errors so that every step is still attempted.
            If pkcs11Slots IsNot Nothing Then
                For Each slot In pkcs11Slots
                    Try
                        slot.CloseAllSessions()
                    Catch ex As Exception
                    End Try
                Next
            End If

            If pkcs11 IsNot Nothing Then
                Try
                    pkcs11.Dispose()
                Catch ex As Exception
                End Try
            End If

        End Try

        Return code_erreur


    End Function

    ''' <summary>
    ''' Builds the DER encoding of a DigestInfo: a SEQUENCE made of an AlgorithmIdentifier, with the
    ''' OID given and NULL parameters, followed by the hash as an OCTET STRING. The hash bytes are
    ''' used exactly as received, without checking their length against the algorithm.
    ''' </summary>
    Private Shared Function CreateDigestInfo(hash As Byte(), hashOid As String) As Byte()

        Dim hashOidObj As New Org.BouncyCastle.Asn1.DerObjectIdentifier(hashOid)
        Dim capiHashAlgorithm As New Org.BouncyCastle.Asn1.X509.AlgorithmIdentifier(hashOidObj, Org.BouncyCastle.Asn1.DerNull.Instance)
        Dim digestInfo As New Org.BouncyCastle.Asn1.X509.DigestInfo(capiHashAlgorithm, hash)

        Return digestInfo.GetDerEncoded()

    End Function

End Class
