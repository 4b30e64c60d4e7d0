Imports System.Xml

' EBICS requests built, signed (authentication signature) and serialized by the program, checked by
' its own XmlSchemaEBICSvalidation against the schemas shipped in runfolder/XSD and runfolder/xsd3.
Public Class EbicsSchemaTests
    ''' <summary>
    ''' Each test gets its own folder under the temp directory, because xUnit builds a new instance
    ''' of the class for every test; it holds the PKCS#12 files and the INI file made below.
    ''' </summary>
    Private ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "EbicsSchemaTests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Schemas As String
    Private ReadOnly Transmission As Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS

    Public Sub New()
        Dim racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Climbs from the test's bin folder one parent at a time until it reaches the folder that
        ' holds 002_WindowsApplication1/runfolder/XSD/ebics.xsd, so the tests find the shipped
        ' schemas whatever folder they run from.
        While Not File.Exists(Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder", "XSD", "ebics.xsd"))
            racine = racine.Parent
        End While
        ' Schemas is the runfolder itself; Valide adds XSD or xsd3 below it.
        Schemas = Path.Combine(racine.FullName, "002_WindowsApplication1", "runfolder")
        Directory.CreateDirectory(Dossier)

        ' Authentication key of the subscriber: a PKCS#12 file made by the program, found with its
        ' password as the program finds it once the user typed it.
        Dim sign = Path.Combine(Dossier, "sign.p12"), encr = Path.Combine(Dossier, "encr.p12"), auth = Path.Combine(Dossier, "auth.p12")
        ' Zero is the success result; all three key files share the password "secret", which the
        ' password list below has to repeat.
        Assert.Equal(0, New ClsZALDALIX().ZaldaLix_Generate_Certificate("PROFIL", sign, encr, auth, "secret"))
        ' A new transfer reads its order number setting from the program's INI file.
        WindowsApplication1.General.IniFile = Path.Combine(Dossier, "bp_etew.ini")
        ' The INI file holds only the [EBICS] section header, so the program reads its order
        ' number setting from a file that exists but gives no value for it.
        File.WriteAllText(WindowsApplication1.General.IniFile, "[EBICS]" & vbCrLf)
        Transmission = New Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS
        Transmission.Operation = New Communication.TOperation
        With Transmission.Operation.ClsEBICS
            .Profil = "PROFIL"
            .Config_Cert_Sign = "PKCS12;" & sign
            .Config_Cert_encr = "PKCS12;" & encr
            .Config_Cert_Auth = "PKCS12;" & auth
        End With
        ' The password list is shared and outlives a test instance, so it is emptied before the
        ' sign and auth entries for PROFIL are added again.
        Classes_Teletransmission_EBICS.gListeClsPassword.Clear()
        For Each config In {"PKCS12;" & sign, "PKCS12;" & auth}
            Classes_Teletransmission_EBICS.gListeClsPassword.Add(New Classes_Teletransmission_EBICS.CLSPassword With {.profil = "PROFIL", .CertificateConfig = config, .password = "secret"})
        Next
        Classes_Teletransmission_EBICS.GblClsZALDALIX = New ClsZALDALIX()
        ' Generate_Nonce and the authentication signature in both request tests go through this
        ' shared object, so it must carry the auth key parameters before either test builds a
        ' request.
        Classes_Teletransmission_EBICS.GblClsZALDALIX.Params_Auth = New Classes_Teletransmission_EBICS.CLSParamCertificat("PKCS12;" & auth)
    End Sub

    ' The program's validation keeps the last schema set it built: each check starts afresh.
    Private Function Valide(xml As String, Optional fichiersH005 As String = Nothing) As Boolean
        ' Clearing the shared schema set makes Validation build it again from the files given;
        ' otherwise an H005 check could run against the H003 set from an earlier call.
        Classes_Teletransmission_EBICS.GlobalSchemaEBICS = Nothing
        ' With no file name only ebics.xsd is used; with one, the H005 and xmldsig namespaces are
        ' mapped to their files under xsd3.
        Dim dictionnaire As Dictionary(Of String, String) = Nothing
        If fichiersH005 IsNot Nothing Then
            dictionnaire = New Dictionary(Of String, String) From {
                {"urn:org:ebics:H005", Path.Combine(Schemas, "xsd3", fichiersH005)},
                {"http://www.w3.org/2000/09/xmldsig#", Path.Combine(Schemas, "xsd3", "xmldsig-core-schema.xsd")}}
        End If
        Return New Classes_Teletransmission_EBICS.XmlSchemaEBICSvalidation().Validation(xml, Path.Combine(Schemas, "XSD", "ebics.xsd"), Nothing, dictionnaire)
    End Function

    ''' <summary>
    ''' Removes the first element whose local name matches, whatever its namespace or prefix, and
    ''' returns the document text; the element must exist, since noeud is used without a check.
    ''' </summary>
    Private Shared Function Sans(xml As String, nomLocal As String) As String
        Dim document As New XmlDocument
        document.LoadXml(xml)
        Dim noeud = document.SelectSingleNode("//*[local-name()='" & nomLocal & "']")
        noeud.ParentNode.RemoveChild(noeud)
        Return document.OuterXml
    End Function

    <Fact>
    Public Sub SignedHpbRequestMatchesEbicsXsdUnlessHostIdIsMissing()
        ' HPB as Classes_Teletransmission_EBICS.HPB builds it.
        Dim requete As New ebicsNoPubKeyDigestsRequest
        With requete
            .Version = "H003"
            .Revision = "1"
            With .header
                .authenticate = True
                With .static
                    .HostID = "EBIXHOST"
                    .PartnerID = "PARTNER1"
                    .UserID = "USER1"
                    .Timestamp = Now()
                    .Nonce = Classes_Teletransmission_EBICS.GblClsZALDALIX.Generate_Nonce(32)
                    .Product.InstituteID = "EDITEUR EXEMPLE"
                    .Product.Language = "FR"
                    .Product.Value = "SUITE ENTREPRISE"
                    .OrderDetails.OrderAttribute = OrderAttributeType.DZHNN
                    .OrderDetails.OrderType = OrderTType.HPB
                    .SecurityMedium = "0000"
                End With
                .mutable = New EmptyMutableHeaderType
            End With
            .body = New body()
            ' The signature is computed from the filled-in request, so header, mutable part and
            ' body must all be set before this call.
            .AuthSignature = Classes_Teletransmission_EBICS.Generate_AuthSignature(requete, GetType(ebicsNoPubKeyDigestsRequest), Transmission)
        End With
        Assert.NotEmpty(requete.AuthSignature.SignatureValue.Value)
        Dim xml = Classes_Teletransmission_EBICS.SerializeObjectToXML(requete, GetType(ebicsNoPubKeyDigestsRequest))

        ' The signed request must pass, and removing the required HostID or the SignedInfo of the
        ' signature must each make the schema check fail.
        Assert.True(Valide(xml))
        Assert.False(Valide(Sans(xml, "HostID")))
        Assert.False(Valide(Sans(xml, "SignedInfo")))
    End Sub

    <Fact>
    Public Sub SignedBtdInitialisationMatchesRequestXsdUnlessDigestIsMissing()
        ' BTD initialisation as Ebics3Helper.BTD_INI builds it, with the service its database row gives.
        Dim requete As New EBICS_H005_ebicsRequest.ebicsRequest
        With requete.header
            .authenticate = True
            .mutable.TransactionPhase = EBICS_H005_ebicsRequest.TransactionPhaseType.Initialisation
            ' No segment number is set during the initialisation phase.
            .mutable.SegmentNumber = Nothing
            .static.Nonce = Classes_Teletransmission_EBICS.GblClsZALDALIX.Generate_Nonce(32)
            ' The "o" format writes the timestamp as ISO 8601 text with fraction and offset.
            .static.Timestamp = DateTime.Now.ToString("o")
            .static.Product = New EBICS_H005_ebicsRequest.StaticHeaderTypeProduct With {.InstituteID = "EXEMPLE EDITEUR", .Language = "FR", .Value = "SUITE ENTREPRISE"}
            .static.OrderDetails = New EBICS_H005_ebicsRequest.StaticHeaderOrderDetailsType
            .static.OrderDetails.AdminOrderType = New EBICS_H005_ebicsRequest.StaticHeaderOrderDetailsTypeAdminOrderType With {.Value = "BTD"}
            .static.OrderDetails.BTDOrderParams = New EBICS_H005_ebicsRequest.BTDParamsType
            .static.OrderDetails.BTDOrderParams.Service.ServiceName = "EOP"
            .static.OrderDetails.BTDOrderParams.Service.Scope = "FR"
            .static.OrderDetails.BTDOrderParams.Service.MsgName.Value = "camt.053"
            .static.HostID = "EBIXHOST"
            .static.PartnerID = "PARTNER1"
            .static.UserID = "USER1"
            .static.SecurityMedium = "0000"
        End With
        requete.body = New EBICS_H005_ebicsRequest.ebicsRequestBody
        requete.AuthSignature = Classes_Teletransmission_EBICS.H005_Generate_AuthSignature_ebicsRequest(requete, GetType(EBICS_H005_ebicsRequest.ebicsRequest), Transmission)
        Assert.NotEmpty(requete.AuthSignature.SignatureValue.Value)
        Dim xml = Classes_Teletransmission_EBICS.SerializeObjectToXML(requete, GetType(EBICS_H005_ebicsRequest.ebicsRequest))

        ' The same check runs three times against the H005 request schema: whole, without the
        ' signature's DigestValue, and without the static header.
        Assert.True(Valide(xml, "ebics_request_H005.xsd"))
        Assert.False(Valide(Sans(xml, "DigestValue"), "ebics_request_H005.xsd"))
        Assert.False(Valide(Sans(xml, "static"), "ebics_request_H005.xsd"))
    End Sub

    <Fact>
    Public Sub OrderDataAsLongAsOneSegmentIsSentAsOneSegment()
        ' The bank's encryption key: the subscriber's own encryption certificate stands for it.
        Transmission.Serveur = New Classes_Teletransmission_EBICS.CLSEBICSBank With {
            .X509Encr = New X509Data With {.X509Certificate = New Security.Cryptography.X509Certificates.X509Certificate2(Path.Combine(Dossier, "encr.p12"), "secret").RawData}}
        ' The shared global points at the same transfer object that is passed in, so both routes
        ' to the bank key reach it.
        Classes_Teletransmission_EBICS.Global_CLSTeletransmissionEBICS = Transmission
        Dim ordre As Byte() = Text.Encoding.UTF8.GetBytes("<OrderData>virement</OrderData>")
        ' A first run at the default maximum measures the size of the single segment that this
        ' short order data gives.
        Dim longueur As Integer = Classes_Teletransmission_EBICS.Generate_OrderData(ordre, Transmission).TabSegments(0).Length
        ' Setting the maximum to exactly that size tests the edge: data equal to the limit must
        ' give one segment, not two.
        Classes_Teletransmission_EBICS.MAX_SEGMENT_SIZE = longueur
        Try
            ' Assert.Single fails on zero or several segments and returns the only one, whose
            ' length must be unchanged.
            Assert.Equal(longueur, Assert.Single(Classes_Teletransmission_EBICS.Generate_OrderData(ordre, Transmission).TabSegments).Length)
        Finally
            ' The maximum is shared, so it is set back to 1024 * 1024 = 1048576 bytes even when
            ' the assert fails.
            Classes_Teletransmission_EBICS.MAX_SEGMENT_SIZE = 1024 * 1024
        End Try
    End Sub
End Class
