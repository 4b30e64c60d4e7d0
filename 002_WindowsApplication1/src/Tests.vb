' Test harness that either fills the command-line argument array with a canned set of switches for
' one chosen scenario, or runs a side task directly. Lancer is the entry point. Depending on the
' scenario it returns a ready-made argument list, turns one space-separated command string into a
' semicolon-joined argument, or calls InsererCodesEbics3 or TestsEBICS3 and leaves the arguments
' untouched. InsererCodesEbics3 replays a SQL script line by line against the local Access
' database, and TestsEBICS3 builds HEV and HIA request messages and checks them against XSD
' schemas. Failures inside the two helpers are logged rather than thrown.
Option Explicit On
Option Strict On
Option Compare Binary

Imports System.Collections.Generic
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.Design
Imports Xceed.FileSystem
Imports Xceed.Compression
Imports Xceed.Zip
Imports Xceed.Ftp
Imports Xceed.Cryptography
Imports Xceed.Compression.Formats
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security
Imports Xml.Schema
Imports System.Collections.Generic.EqualityComparer(Of Integer)
Imports Microsoft.Win32


Public Class Tests
    ''' <summary>
    ''' Shared for the whole process: only the InitialisationCertifsMaterielsPKCS11 branch of Lancer
    ''' sets it, and nothing in this class sets it back to False.
    ''' </summary>
    Public Shared ForcePKCS11 As Boolean = False ' Représente le fait que même lorsque qu'on fait une initialisation matérielle on force l'utilisation de PKCS11
    ''' <summary>
    ''' Each value selects one branch in Lancer. Aucun and H005_HEV have no branch, and EBICS3 and
    ''' InsererCodesEbics3 never assign CmdArgs, so for these four the caller's arguments come back
    ''' unchanged.
    ''' </summary>
    Public Enum EnumTypeTest
        Aucun = 0
        HEV
        InitialisationCertifsLogiciels
        InitialisationCertifsMateriels
        HPB
        DetectionPKCS11
        InitialisationCertifsMaterielsPKCS11
        SignatureEBICS
        Operation
        EnvoyerFichier
        EBICS3
        H005_HEV
        HCS
        InsererCodesEbics3
    End Enum
  
    ''' <summary>
    ''' CmdArgs is ByRef so that the array built here replaces the caller's own. Branches that only
    ''' set Commande rely on the conversion after the Select to produce it.
    ''' </summary>
    Public Shared Sub Lancer(ByVal type As EnumTypeTest, ByRef CmdArgs() As String)
        Dim Commande As String = String.Empty

        Dim URL As String = "http://ebics3.vendor-test.example"

        Select Case type
            Case EnumTypeTest.InsererCodesEbics3
                InsererCodesEbics3()

            Case EnumTypeTest.EBICS3
                TestsEBICS3()

            ' List-based scenarios assign CmdArgs directly and Return early, which skips the
            ' Commande conversion at the end.
            Case EnumTypeTest.EnvoyerFichier
                Dim arrlist As New List(Of String)()
                arrlist.Add("/ope+D:\Suite Entreprise v2\REMISES\SOCIETE_DEMO_BNP_TEST.SCT")
                arrlist.Add("/profils+a")
                arrlist.Add("/auto+")
                arrlist.Add("/autoclose+")

                CmdArgs = arrlist.ToArray
                Return

            Case EnumTypeTest.Operation
                Dim arrlist As New List(Of String)()
                arrlist.Add("/ido+1")
                arrlist.Add("/profils+a")
                arrlist.Add("/auto+")
                arrlist.Add("/autoclose+")

                CmdArgs = arrlist.ToArray
                Return

            Case EnumTypeTest.HEV
                ' Commande is a single space-separated string; the block after the Select turns
                ' the spaces into the ';' separators expected in the argument.
                Commande = String.Format("/ebi+ordertype=HEV URL={0} HostId=CCBPFRPP server_name=EBICS3 /profils+", URL)

            Case EnumTypeTest.InitialisationCertifsLogiciels
                ' The trailing space here is removed by the Trim below, so the argument does not
                ' end with a ';'.
                Commande = "/ebi+ordertype=INITIALISATION URL=http://ebics3.vendor-test.example HostId=CCBPFRPP Profil_ebics=a server_name=EBICS3 /profils+a "

            Case EnumTypeTest.HPB
                Commande = String.Format("/ebi+ordertype=HPB URL={0} HostId=CCBPFRPP Profil_ebics=a server_name=EBICS3 /profils+a", URL)

            Case EnumTypeTest.DetectionPKCS11
                Dim arrlist As New List(Of String)()
                arrlist.Add("/detectionpkcs11")
                arrlist.Add("/mode=sign")
                arrlist.Add("/pathcreation=C:\Suite Entreprise v2")

                CmdArgs = arrlist.ToArray
                Return

            Case EnumTypeTest.SignatureEBICS
                Dim arrlist As New List(Of String)()
                arrlist.Add("/sign")
                arrlist.Add("/pathfichier=C:\SUITE ENTREPRISE V2\REMISES\EDEL0119.TXT")
                arrlist.Add("/profils+a")

                CmdArgs = arrlist.ToArray
                Return

            Case EnumTypeTest.HCS
                Commande = String.Format("/ebi+ordertype=HCS URL={0} HostId=CCBPFRPP Profil_ebics=a server_name=EBICS3 /profils+a", URL)

            Case EnumTypeTest.InitialisationCertifsMateriels
                Commande = String.Format("/ebi+ordertype=INITIALISATION URL={0} HostId=CCBPFRPPDJN Profil_ebics=a server_name=10807 /profils+a", URL)

            Case EnumTypeTest.InitialisationCertifsMaterielsPKCS11
                ' Set before the command is built, so the flag is already True when the caller
                ' processes the returned arguments.
                ForcePKCS11 = True
                Commande = String.Format("/ebi+ordertype=INITIALISATION URL={0} HostId=CCBPFRPPDJN Profil_ebics=a server_name=10807 /profils+a", URL)

        End Select

        ' Worked example for HEV: no command contains ';', so Split yields one element, and
        ' "/ebi+ordertype=HEV URL=... HostId=CCBPFRPP server_name=EBICS3 /profils+" becomes
        ' "/ebi+ordertype=HEV;URL=...;HostId=CCBPFRPP;server_name=EBICS3;/profils+" in CmdArgs(0).
        If Not String.IsNullOrEmpty(Commande) Then
            CmdArgs = Commande.Split(";"c)
            For i As Integer = 0 To CmdArgs.Length - 1
                ' Trim runs before Replace; in the other order, leading or trailing spaces would
                ' turn into stray ';' at the ends.
                CmdArgs(i) = CmdArgs(i).Trim()
                CmdArgs(i) = CmdArgs(i).Replace(" ", ";")
            Next
        End If
    End Sub

    Private Shared Sub InsererCodesEbics3()
        Dim ConnectionString As String = String.Empty

        Try
            ' The whole script is read up front. If the file cannot be read, the outer Catch logs
            ' it and no database connection is opened.
            Dim FichierSQL As String() = System.IO.File.ReadAllLines("Y:\Projets\EBICS3\2019-02-27 - TESTS EBICS3 BNP\Fichier XLS BNP\20181210 BNP PARIBAS conversion Request types vers BTF pour EBICS V3.0 pour editeurs logiciels.sql")

            ' The password comes from TurboDLL.General.getBddPass, and the database file is looked
            ' up next to the running executable.
            ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=" & TurboDLL.General.getBddPass & ";data source=" & Path.Combine(System.Windows.Forms.Application.StartupPath, "SE_BPEuro.accdb") & ";persist security info=false"

            Using Conn As New System.Data.OleDb.OleDbConnection(ConnectionString)
                Conn.Open()

                ' Every line, blank ones included, is sent as its own command, so each statement
                ' must fit on one line.
                For Each ligneSQL As String In FichierSQL
                    ' The per-line Try keeps one failing statement from stopping the rest; each
                    ' failure is logged with the SQL text that caused it.
                    Try
                        Using Command = Conn.CreateCommand
                            Command.CommandText = ligneSQL
                            Command.ExecuteNonQuery
                        End Using
                    Catch ex As Exception
                        TurboDLL.General.AddErreurSev2ToLog(String.Format("Erreur insertion requete {0} > {1} {2}", ligneSQL, ex.Message, ex.StackTrace))
                    End Try
                Next
            End Using
        Catch ex As Exception
            TurboDLL.General.AddErreurSev2ToLog(String.Format("InsererCodesEbics3 > Erreur > {0} {1}", ex.Message, ex.StackTrace))
        End Try
    End Sub

    Private Shared Sub TestsEBICS3()
        Try
            Dim listErreur As New List(Of String)()

            ' Assigning Nothing to an Integer gives 0.
            Dim intResultat As Integer = Nothing

            'INITIALISATION
            '###############################################################################################################################
            #Region "Test HEV"
            '###############################################################################################################################
            Dim IntIndex As Integer = 1

            #Region "EBICS HEV"
            Dim objHEVRequest As New ebicsHEVRequest
            objHEVRequest.HostID = "CCBPFRPPDJN"
            ' The HEV request uses the H000 serializer, unlike the HIA request below, which goes
            ' through SerializeObjectToXML.
            Dim sXMLHEV As String = Classes_Teletransmission_EBICS.SerializeObjectToXMLH000(objHEVRequest, GetType(ebicsHEVRequest))
            Dim ErreurPendantValidationXsd As String = String.Empty
            ' A schema check passes only when the error text stays empty and the result is 0; both
            ' conditions are tested below.
            intResultat = Classes_Teletransmission_EBICS.isValidXML(sXMLHEV, ErreurPendantValidationXsd, "C:\Suite Entreprise v2\xsd3\ebics_hev.xsd", Nothing)
            If String.IsNullOrEmpty(ErreurPendantValidationXsd) Then
                If intResultat = 0 Then
                    listErreur.Add("XSD HEV : OK")
                End If
            End If
            #End Region

            #Region "EBICS HIA"
            '###############################################################################################################################

            Dim IntIdxHIA As Integer = 1

            ' Version H005 and the keymgmt H005 schema used below must match for the validation to
            ' be meaningful.
            Dim ebicsUnsecuredRequestFact As New ebicsUnsecuredRequest()
            ebicsUnsecuredRequestFact.Version = "H005"

            With ebicsUnsecuredRequestFact.header
                .authenticate = True

                With .static
                    .HostID = "CCBPFRPPDJN"
                    .PartnerID = "PARTNERID"
                    .UserID = "USERID"
                    .OrderDetails.OrderID = "ORDERID"
                    .OrderDetails.OrderType = OrderTType.HIA
                    .OrderDetails.OrderAttribute = OrderAttributeType.DZNNN
                    .Product.InstituteID = "EDITEUR DEMO"
                    .Product.Language = "FR"
                    .Product.Value = "SUITE ENTREPRISE"
                    .SecurityMedium = "0000"
                End With

                ' Unsecured requests carry an empty mutable header, so only the static part is
                ' filled in.
                .mutable = New EmptyMutableHeaderType()
            End With

            With ebicsUnsecuredRequestFact.body
                Dim cert As New X509Data()
                ' Exporting as X509ContentType.Cert keeps only the public certificate from the
                ' .p12 file; the private key is not placed in the request.
                cert.X509Certificate = New System.Security.Cryptography.X509Certificates.X509Certificate2("C:\Suite Entreprise v2\DONNEES\Keys\_DEFAULT_.AUTH.p12").Export(System.Security.Cryptography.X509Certificates.X509ContentType.Cert)

                Dim OrderDataXml_Fact As New HIARequestOrderData()
                OrderDataXml_Fact.AuthenticationPubKeyInfo.X509Data = cert
                ' The RSA key value is derived from the same exported certificate bytes, so the
                ' certificate and key value in the request describe the same key.
                OrderDataXml_Fact.AuthenticationPubKeyInfo.PubKeyValue.RSAKeyValue = Classes_Teletransmission_EBICS.X509DataToRSAKey(cert.X509Certificate)
                OrderDataXml_Fact.AuthenticationPubKeyInfo.AuthenticationVersion = "X002"

                Dim cert2 As New X509Data()
                cert2.X509Certificate = New System.Security.Cryptography.X509Certificates.X509Certificate2("C:\Suite Entreprise v2\DONNEES\Keys\_DEFAULT_.ENCR.p12").Export(System.Security.Cryptography.X509Certificates.X509ContentType.Cert)
                OrderDataXml_Fact.EncryptionPubKeyInfo.X509Data = cert2
                OrderDataXml_Fact.EncryptionPubKeyInfo.PubKeyValue.RSAKeyValue = Classes_Teletransmission_EBICS.X509DataToRSAKey(cert2.X509Certificate)
                OrderDataXml_Fact.EncryptionPubKeyInfo.EncryptionVersion = "E002"

                OrderDataXml_Fact.PartnerID = "PARTNERID"
                OrderDataXml_Fact.UserID = "USERID"

                ' The order data is serialized on its own first, then passed through
                ' Generate_UnsecuredOrderData before being stored in the body.
                Dim sXMLOrderdata As String = Classes_Teletransmission_EBICS.SerializeObjectToXML(OrderDataXml_Fact, GetType(HIARequestOrderData))
                .DataTransfer.OrderData.Value = Classes_Teletransmission_EBICS.Generate_UnsecuredOrderData(sXMLOrderdata)
            End With

            'Code rajouté le 30/09/2020
            Dim sXMLA006 As String
            sXMLA006 = ""
            ' Serialization of the whole request has to come after the body is filled, or the
            ' order data would be missing from the XML.
            sXMLA006 = Classes_Teletransmission_EBICS.SerializeObjectToXML(ebicsUnsecuredRequestFact, GetType(ebicsUnsecuredRequest))

            Dim XsdValidationFact As String
            XsdValidationFact = System.String.Empty
            Dim resultatValidation As Integer
            resultatValidation = Classes_Teletransmission_EBICS.isValidXML(sXMLA006, XsdValidationFact, "C:\Suite Entreprise v2\xsd3\ebics_keymgmt_request_H005.xsd", Nothing)
            If String.IsNullOrEmpty(XsdValidationFact) Then
                If resultatValidation = 0 Then
                    listErreur.Add("XSD HIA : OK")
                End If
            End If

            #End Region


            #End Region
        Catch ex As Exception
            ' Any exception, including a missing certificate or schema file, ends both tests at
            ' that point and is only logged.
            TurboDLL.General.AddErreurSev2ToLog(String.Format("TestsEBICS3 > Erreur > {0} {1}", ex.Message, ex.StackTrace))
        End Try
    End Sub

End Class
