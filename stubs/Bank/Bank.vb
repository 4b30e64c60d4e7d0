' STAND-IN: this program stands for the banks' servers that the program talks to; it is not a bank.
' One HTTP listener on 127.0.0.1 (mono Bank.exe PORT DATADIR) answers:
' - EBICS 2.4 (H003) and 3.0 (H005) posted to any path: HEV (H000), INI, HIA, HPB, FUL/BTU, FDL/BTD with
'   their receipt, HPD, HTD, HKD, PTK, HAC, HCA, HCS, PUB, SPR, with its own X002/E002 keys (made once, kept
'   in DATADIR/bank-keys.xml), the subscribers' keys and state per host, partner and user in
'   DATADIR/subscribers/, X002 checked on every secured request, E002 and zlib on the order data, A005
'   checked on every upload, EBICS return codes in HTTP 200 answers;
' - the simplified EBICS H002 exchange of the "INTERNET" mode, posted to any path;
' - the web gateway pages attribution.php, connexion.php, upload.php, infos.php, infofichier.php,
'   download.php and deconnexion.php.
' Uploads are kept byte for byte in DATADIR/inbox/<folder>/; downloads are served from DATADIR/outbox/<folder>/
' (every waiting file, or those of the date range) and moved to its done/ folder once the receipt confirms
' them. <folder> is the FileFormat (2.4) or the service's ServiceName_ServiceOption_Scope_MsgName, present
' parts only (3.0). The ETEBAC3 paths keep sent files in DATADIR/etebac/in/ (named after the parameter card)
' and serve every file of DATADIR/etebac/out/. DATADIR/journal.txt records every order (PTK and HAC are made
' from it); DATADIR/bank.ini holds the settings (a key it leaves out takes its default); the log gives the
' SHA-256 of the bank's certificates.
Imports System.Net
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports ICSharpCode.SharpZipLib.Zip.Compression.Streams
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Crypto.Operators
Imports Org.BouncyCastle.X509

''' <summary>
''' Main fills Settings from the built-in defaults first and then from bank.ini, so a key that
''' bank.ini leaves out keeps its default. It then loads or creates the bank keys and serves one
''' HTTP request at a time on its own thread, so Transactions, Nonces and Gateways are never touched
''' concurrently. A path ending in ".php" goes to Gateway; any other non-empty body goes to Ebics,
''' which routes by the root namespace and the root element name. Secured requests pass SubState and
''' Authentic first. Each handler fills a Reply (code, detail, segments, transaction key), which
''' EbicsResponse or KeyMgmtResponse then render. Open uploads and downloads live only in the
''' in-memory Transactions table, keyed by TransactionID, from Initialisation through Transfer to
''' Receipt.
''' </summary>
Module Bank
    Const H000 As String = "http://www.ebics.org/H000", H002 As String = "http://www.ebics.org/H002"
    Const H003 As String = "http://www.ebics.org/H003", H005 As String = "urn:org:ebics:H005"
    Const DS As String = "http://www.w3.org/2000/09/xmldsig#", C14N As String = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"
    Const SHA256URI As String = "http://www.w3.org/2001/04/xmlenc#sha256"
    Const DefaultSettings As String = "# Settings of the bank stand-in (key=value), read at start." & vbLf &
        "# HostIDs served, comma-separated (empty: any)" & vbLf & "host_ids=" & vbLf &
        "# versions answered to HEV" & vbLf & "versions=H003:02.40,H005:03.00" & vbLf &
        "# largest download segment in base64 characters (1 MB per EBICS; smaller forces several segments)" & vbLf & "segment_size=1048576" & vbLf &
        "bank_name=Banque locale (stand-in)" & vbLf &
        "# subscribers that may send INI/HIA, PARTNERID/USERID comma-separated (empty: any)" & vbLf & "subscribers=" & vbLf &
        "# the account shown by HTD/HKD" & vbLf & "partner_name=Client" & vbLf & "account_iban=FR7630001007941234567890185" & vbLf &
        "account_bic=BDFEFRPPCCT" & vbLf & "account_currency=EUR" & vbLf &
        "# clients refused by the H002 exchange and the gateway (their Num_Serie_PIE), comma-separated" & vbLf & "refused_clients=" & vbLf

    Class Reply
        Public Code As String = "000000", Detail As String = "", Phase As String = "Initialisation"
        Public TxId As String = "", OrderId As String = "", Data As String = Nothing
        Public NumSeg As Integer, SegNo As Integer, Last As Boolean, Key As Byte(), KeyDigest As Byte()
    End Class

    Class Tx
        Public Id, Host, Partner, User, OrderType, OrderId, Folder As String
        Public Upload As Boolean, NumSeg As Integer, Key As Byte(), SigXml As XmlDocument, Card As String
        Public Segments As New List(Of String), Files As New List(Of String), Buffer As New MemoryStream
    End Class

    Dim DataDir, Url As String
    ReadOnly Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    ReadOnly Transactions As New Dictionary(Of String, Tx)(StringComparer.OrdinalIgnoreCase)
    ReadOnly Nonces As New HashSet(Of String)
    ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Dim AuthKey, EncKey As RSACryptoServiceProvider, AuthCert, EncCert As Byte()

    Sub Main(args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: mono Bank.exe PORT DATADIR")
            Environment.Exit(2)
        End If
        DataDir = Path.GetFullPath(args(1))
        Directory.CreateDirectory(DataDir)
        Url = "http://127.0.0.1:" & args(0) & "/ebics"
        Dim ini As String = Path.Combine(DataDir, "bank.ini")
        If Not File.Exists(ini) Then File.WriteAllText(ini, DefaultSettings)
        For Each l As String In DefaultSettings.Split(ChrW(10)).Concat(File.ReadAllLines(ini))
            If l.Contains("=") AndAlso Not l.StartsWith("#") Then Settings(l.Split("="c)(0).Trim()) = l.Substring(l.IndexOf("="c) + 1).Trim()
        Next
        LoadBankKeys()
        Dim listener As New HttpListener()
        ' The listener takes plain HTTP on the loopback address only, whereas EBICS banks are
        ' reached over HTTPS (TLS); this stub offers no TLS at all.
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Log("bank stand-in listening on " & Url & ", data in " & DataDir)
        Log("X002 certificate hash " & CertHash(AuthCert) & ", E002 certificate hash " & CertHash(EncCert))
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim answer As Byte()
            Try
                If ctx.Request.Url.AbsolutePath.EndsWith(".php") Then
                    answer = Gateway(Path.GetFileName(ctx.Request.Url.AbsolutePath), ctx.Request.RawUrl)
                Else
                    Dim body As String = New StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()
                    answer = Encoding.UTF8.GetBytes(If(body = "", "EBICS bank stand-in", Ebics(body)))
                    ctx.Response.ContentType = "text/xml; charset=utf-8"
                End If
            Catch ex As Exception
                Log("error: " & ex.ToString())
                ctx.Response.StatusCode = 500
                answer = Encoding.UTF8.GetBytes(ex.Message)
            End Try
            ctx.Response.ContentLength64 = answer.Length
            ctx.Response.OutputStream.Write(answer, 0, answer.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Sub Log(text As String)
        Console.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & text)
    End Sub

    Function Setting(key As String) As String
        Return If(Settings.ContainsKey(key), Settings(key), "")
    End Function

    Function InList(key As String, value As String) As Boolean
        Return Setting(key) = "" OrElse Setting(key).Split(","c).Any(Function(v) v.Trim().Equals(value, StringComparison.OrdinalIgnoreCase))
    End Function

#Region "Keys and crypto"
    ' The bank's X002 and E002 keys: made once with self-signed certificates, then read back.
    Sub LoadBankKeys()
        Dim f As String = Path.Combine(DataDir, "bank-keys.xml")
        Dim doc As New XmlDocument()
        If Not File.Exists(f) Then
            doc.LoadXml("<BankKeys/>")
            For Each usage As String In {"X002", "E002"}
                Dim rsa As New RSACryptoServiceProvider(2048)
                Dim pair = Org.BouncyCastle.Security.DotNetUtilities.GetRsaKeyPair(rsa)
                Dim gen As New X509V3CertificateGenerator()
                Dim name As New X509Name("CN=" & usage & " " & Setting("bank_name") & ", O=Bank stand-in, C=FR")
                gen.SetSerialNumber(Org.BouncyCastle.Math.BigInteger.ValueOf(DateTime.UtcNow.Ticks))
                gen.SetIssuerDN(name)
                gen.SetSubjectDN(name)
                gen.SetNotBefore(DateTime.UtcNow.AddDays(-1))
                gen.SetNotAfter(DateTime.UtcNow.AddYears(10))
                gen.SetPublicKey(pair.Public)
                gen.AddExtension(X509Extensions.KeyUsage, True, New KeyUsage(If(usage = "X002", KeyUsage.DigitalSignature, KeyUsage.KeyEncipherment)))
                Dim cert = gen.Generate(New Asn1SignatureFactory("SHA256WITHRSA", pair.Private))
                Dim el As XmlElement = doc.CreateElement(usage)
                el.SetAttribute("certificate", Convert.ToBase64String(cert.GetEncoded()))
                el.InnerXml = rsa.ToXmlString(True)
                doc.DocumentElement.AppendChild(el)
            Next
            doc.Save(f)
        End If
        doc.Load(f)
        For Each el As XmlElement In doc.DocumentElement.ChildNodes.OfType(Of XmlElement)()
            Dim rsa As New RSACryptoServiceProvider()
            rsa.FromXmlString(el.InnerXml)
            If el.Name = "X002" Then AuthKey = rsa : AuthCert = Convert.FromBase64String(el.GetAttribute("certificate"))
            If el.Name = "E002" Then EncKey = rsa : EncCert = Convert.FromBase64String(el.GetAttribute("certificate"))
        Next
    End Sub

    ' A subscriber's key as sent: the certificate in base64, else the RSA key value as XML.
    Function KeyOf(info As XmlNode) As String
        If info Is Nothing Then Return ""
        Dim cert As String = TextAt(info, "/X509Certificate")
        If cert <> "" Then Return cert
        Return "<RSAKeyValue><Modulus>" & TextAt(info, "/Modulus") & "</Modulus><Exponent>" & TextAt(info, "/Exponent") & "</Exponent></RSAKeyValue>"
    End Function

    Function Rsa(key As String) As RSACryptoServiceProvider
        If key.StartsWith("<") Then
            Dim r As New RSACryptoServiceProvider()
            r.FromXmlString(key)
            Return r
        End If
        Return CType(New X509Certificate2(Convert.FromBase64String(key)).PublicKey.Key, RSACryptoServiceProvider)
    End Function

    Function Sha256(data As Byte()) As Byte()
        Using h As New SHA256Managed()
            Return h.ComputeHash(data)
        End Using
    End Function

    ' EBICS 2.x public key digest: SHA-256 of "exponent modulus" in lower-case hex without leading zeros.
    Function KeyDigest(r As RSACryptoServiceProvider) As Byte()
        Dim p As RSAParameters = r.ExportParameters(False)
        Dim hx = Function(b As Byte()) BitConverter.ToString(b).Replace("-", "").TrimStart("0"c).ToLower()
        Return Sha256(Encoding.ASCII.GetBytes(hx(p.Exponent) & " " & hx(p.Modulus)))
    End Function

    ' A digest of one of the bank's keys passes in the 2.x form or as the certificate's SHA-256 (3.0).
    Function DigestOk(digest As String, key As RSACryptoServiceProvider, cert As Byte()) As Boolean
        ' An empty or missing digest passes here, so an initialisation request without
        ' BankPubKeyDigests is accepted. In EBICS 2.4 and 3.0 the initialisation request carries
        ' these digests and the bank compares them with its current keys.
        Return digest = "" OrElse digest = Convert.ToBase64String(KeyDigest(key)) OrElse digest = Convert.ToBase64String(Sha256(cert))
    End Function

    Function CertHash(cert As Byte()) As String
        Return BitConverter.ToString(Sha256(cert)).Replace("-", "")
    End Function

    Function Deflate(data As Byte()) As Byte()
        Dim ms As New MemoryStream()
        Using z As New DeflaterOutputStream(ms)
            z.Write(data, 0, data.Length)
        End Using
        Return ms.ToArray()
    End Function

    Function Inflate(data As Byte()) As Byte()
        Using z As New InflaterInputStream(New MemoryStream(data)), o As New MemoryStream()
            z.CopyTo(o)
            Return o.ToArray()
        End Using
    End Function

    ' E002: AES-128-CBC with a zero IV; the padding's length is its last byte (ISO 10126, X9.23 or PKCS#7).
    Function Aes(key As Byte(), data As Byte(), encrypt As Boolean) As Byte()
        Using a As New RijndaelManaged() With {.Mode = CipherMode.CBC, .Padding = If(encrypt, PaddingMode.ISO10126, PaddingMode.None), .Key = key, .IV = New Byte(15) {}}
            Dim r As Byte() = If(encrypt, a.CreateEncryptor(), a.CreateDecryptor()).TransformFinalBlock(data, 0, data.Length)
            If encrypt OrElse r.Length = 0 OrElse r(r.Length - 1) > 16 Then Return r
            Return r.Take(r.Length - r(r.Length - 1)).ToArray()
        End Using
    End Function

    ' Order data sent to a subscriber: zlib, then AES under a new key that travels RSA-encrypted with its E002 key.
    Sub EncryptFor(s As Dictionary(Of String, String), data As Byte(), r As Reply, segments As List(Of String), Optional whole As Boolean = False)
        Dim key As Byte() = New Byte(15) {}
        RandomNumberGenerator.Create().GetBytes(key)
        Dim enc As Byte() = Aes(key, Deflate(data), True)
        Dim client As RSACryptoServiceProvider = Rsa(s("E002"))
        r.Key = client.Encrypt(key, False)
        r.KeyDigest = If(s("E002").StartsWith("<"), KeyDigest(client), Sha256(Convert.FromBase64String(s("E002"))))
        Dim chunk As Integer = If(whole, enc.Length, Math.Max(3, (CInt(If(Setting("segment_size") = "", "1048576", Setting("segment_size"))) \ 4) * 3))
        For off As Integer = 0 To enc.Length - 1 Step chunk
            segments.Add(Convert.ToBase64String(enc, off, Math.Min(chunk, enc.Length - off)))
        Next
        r.NumSeg = segments.Count
        r.SegNo = 1
        r.Last = segments.Count = 1
        r.Data = segments(0)
    End Sub

    ' Order data received: the transaction key is opened with the bank's E002 key.
    Function Decrypt(key As Byte(), b64 As String) As Byte()
        Return Inflate(Aes(key, Convert.FromBase64String(b64), False))
    End Function

    ' A005: RSA PKCS#1 v1.5 over the SHA-256 of the data without CR, LF and Ctrl-Z.
    Function A005Ok(key As String, data As Byte(), signature As Byte()) As Boolean
        Dim filtered As Byte() = data.Where(Function(b) b <> 13 AndAlso b <> 10 AndAlso b <> 26).ToArray()
        Return Rsa(key).VerifyHash(Sha256(filtered), CryptoConfig.MapNameToOID("SHA256"), signature)
    End Function
#End Region

#Region "XML"
    ' "a/b/@c" as a namespace-blind XPath; TextAt reads "/a" and "//a" among all descendants.
    Function LocalNamePath(p As String) As String
        Return String.Join("/", p.Split("/"c).Select(Function(s) If(s = "" OrElse s.StartsWith("@") OrElse s = ".", s, "*[local-name()='" & s & "']")))
    End Function

    Function TextAt(n As XmlNode, p As String) As String
        If p.StartsWith("/") AndAlso Not p.StartsWith("//") Then p = "/" & p
        Dim x As XmlNode = If(n Is Nothing, Nothing, n.SelectSingleNode(If(p.StartsWith("/"), "." & LocalNamePath(p), LocalNamePath(p))))
        Return If(x Is Nothing, "", x.InnerText.Trim())
    End Function

    Function LoadDoc(data As Byte()) As XmlDocument
        Dim d As New XmlDocument()
        d.LoadXml(Encoding.UTF8.GetString(data).Trim(ChrW(0), ChrW(&HFEFF), " "c, ControlChars.Cr, ControlChars.Lf))
        Return d
    End Function

    Function NewDoc(name As String, ns As String) As XmlElement
        Dim doc As New XmlDocument()
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", "UTF-8", Nothing))
        Dim root As XmlElement = doc.CreateElement(name, ns)
        If ns <> H002 AndAlso ns <> H000 AndAlso ns.Contains("ebics") Then root.SetAttribute("xmlns:ds", DS)
        doc.AppendChild(root)
        Return root
    End Function

    Function AddElement(parent As XmlElement, name As String, Optional text As String = Nothing, Optional attributes As String = "") As XmlElement
        Dim doc As XmlDocument = parent.OwnerDocument
        Dim el As XmlElement = If(name.StartsWith("ds:"), doc.CreateElement("ds", name.Substring(3), DS), doc.CreateElement(name, doc.DocumentElement.NamespaceURI))
        If text IsNot Nothing Then el.InnerText = text
        For Each a As String In attributes.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
            el.SetAttribute(a.Substring(0, a.IndexOf("="c)), a.Substring(a.IndexOf("="c) + 1))
        Next
        parent.AppendChild(el)
        Return el
    End Function

    ' Inclusive C14N of the elements marked authenticate="true" or of ds:SignedInfo, as the program makes it.
    Function Canon(xml As String, signedInfo As Boolean) As Byte()
        Dim doc As New XmlDocument() With {.PreserveWhitespace = True}
        doc.LoadXml(xml)
        Dim nsm As New XmlNamespaceManager(doc.NameTable)
        nsm.AddNamespace("ds", DS)
        Dim sel As String = If(signedInfo, "//ds:SignedInfo", "//*[@authenticate='true']")
        Dim tr As New XmlDsigC14NTransform(False)
        tr.LoadInput(doc.SelectNodes(sel & "/descendant-or-self::node()|" & sel & "//@*", nsm))
        Using rd As New StreamReader(CType(tr.GetOutput(GetType(Stream)), Stream))
            Dim s As String = rd.ReadToEnd().Replace("&#xD;", "")
            Return Encoding.UTF8.GetBytes(If(signedInfo, s.Replace(" xmlns=""""", ""), s))
        End Using
    End Function

    ' X002 check of a request: the digest of the authenticated elements, then the signature of SignedInfo.
    Function Authentic(xml As String, doc As XmlDocument, s As Dictionary(Of String, String)) As Boolean
        Try
            Dim sig As XmlNode = doc.DocumentElement.SelectSingleNode(LocalNamePath("AuthSignature"))
            If sig Is Nothing OrElse Not s.ContainsKey("X002") Then Return False
            If TextAt(sig, "/DigestValue") <> Convert.ToBase64String(Sha256(Canon(xml, False))) Then Return False
            Dim signedInfo As Byte() = Canon(xml, True)
            Return Rsa(s("X002")).VerifyData(signedInfo, CryptoConfig.MapNameToOID("SHA256"), Convert.FromBase64String(TextAt(sig, "SignatureValue")))
        Catch ex As Exception
            Log("X002 check: " & ex.Message)
            Return False
        End Try
    End Function

    ' The bank's X002 signature of a response: the skeleton first, the values once the document is whole.
    Function AuthSignature(root As XmlElement) As XmlElement()
        Dim a As XmlElement = AddElement(root, "AuthSignature")
        Dim si As XmlElement = AddElement(a, "ds:SignedInfo")
        AddElement(si, "ds:CanonicalizationMethod", Nothing, "Algorithm=" & C14N)
        AddElement(si, "ds:SignatureMethod", Nothing, "Algorithm=http://www.w3.org/2001/04/xmldsig-more#rsa-sha256")
        Dim ref As XmlElement = AddElement(si, "ds:Reference", Nothing, "URI=#xpointer(//*[@authenticate='true'])")
        AddElement(AddElement(ref, "ds:Transforms"), "ds:Transform", Nothing, "Algorithm=" & C14N)
        AddElement(ref, "ds:DigestMethod", Nothing, "Algorithm=" & SHA256URI)
        Return {AddElement(ref, "ds:DigestValue", ""), AddElement(a, "ds:SignatureValue", "")}
    End Function

    Function Signed(root As XmlElement, sig As XmlElement()) As String
        sig(0).InnerText = Convert.ToBase64String(Sha256(Canon(root.OwnerDocument.OuterXml, False)))
        sig(1).InnerText = Convert.ToBase64String(AuthKey.SignData(Canon(root.OwnerDocument.OuterXml, True), CryptoConfig.MapNameToOID("SHA256")))
        Return root.OwnerDocument.OuterXml
    End Function
#End Region

#Region "Subscribers and journal"
    Function Safe(name As String) As String
        Dim s As String = New String(name.Select(Function(c) If(Char.IsLetterOrDigit(c) OrElse c = "."c OrElse c = "-"c, c, "_"c)).ToArray())
        Return If(s = "", "_", s)
    End Function

    Function SubFile(host As String, partner As String, user As String) As String
        Return Path.Combine(DataDir, "subscribers", Safe(host), Safe(partner), Safe(user) & ".txt")
    End Function

    ' A subscriber: A005, X002, E002 keys, INI and HIA dates, STATE (SUSPENDED once SPR is done).
    Function LoadSub(host As String, partner As String, user As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        Dim f As String = SubFile(host, partner, user)
        If File.Exists(f) Then
            For Each l As String In File.ReadAllLines(f)
                If l.Contains("=") Then d(l.Substring(0, l.IndexOf("="c))) = l.Substring(l.IndexOf("="c) + 1)
            Next
        End If
        Return d
    End Function

    Sub SaveSub(host As String, partner As String, user As String, d As Dictionary(Of String, String))
        Dim f As String = SubFile(host, partner, user)
        Directory.CreateDirectory(Path.GetDirectoryName(f))
        File.WriteAllLines(f, d.Select(Function(kv) kv.Key & "=" & kv.Value))
    End Sub

    ' The state check of a secured request: "" when the subscriber may go on, else the return code.
    Function SubState(host As String, s As Dictionary(Of String, String), ByRef detail As String) As String
        ' With host_ids empty, every HostID is accepted, whereas an EBICS bank answers 091011 for
        ' any HostID but its own. The subscriber's state comes only from its file under
        ' DATADIR/subscribers.
        If Not InList("host_ids", host) Then detail = "Unknown host " & host : Return "091011"
        If s.Count = 0 Then detail = "Subscriber unknown" : Return "091003"
        If s.ContainsKey("STATE") AndAlso s("STATE") = "SUSPENDED" Then detail = "Subscriber suspended" : Return "091002"
        If Not (s.ContainsKey("INI") AndAlso s.ContainsKey("HIA")) Then detail = "Subscriber not ready (INI and HIA needed)" : Return "091002"
        Return ""
    End Function

    Sub Journal(tx As Tx, size As Long, code As String, text As String)
        File.AppendAllText(Path.Combine(DataDir, "journal.txt"), String.Join(vbTab, {Now.ToString("yyyy-MM-ddTHH:mm:ss"), tx.Host, tx.Partner, tx.User, tx.OrderType, tx.OrderId, tx.Folder, size.ToString(), code, text}) & vbLf)
        Log(tx.OrderType & " " & tx.Partner & "/" & tx.User & " " & tx.Folder & " " & code & " " & text)
    End Sub

    Function JournalLines(partner As String, user As String) As List(Of String())
        Dim f As String = Path.Combine(DataDir, "journal.txt")
        If Not File.Exists(f) Then Return New List(Of String())
        Return File.ReadAllLines(f).Select(Function(l) l.Split(ControlChars.Tab)).Where(Function(c) c.Length >= 10 AndAlso c(2) = partner AndAlso (user = "" OrElse c(3) = user)).ToList()
    End Function

    Function NextOrderId() As String
        Dim f As String = Path.Combine(DataDir, "orderid.txt")
        Dim n As Integer = If(File.Exists(f), CInt(File.ReadAllText(f)), 0) + 1
        File.WriteAllText(f, n.ToString())
        Const digits As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Return "B" & digits((n \ 1296) Mod 36) & digits((n \ 36) Mod 36) & digits(n Mod 36)
    End Function

    Function NewTxId() As String
        Dim b As Byte() = New Byte(15) {}
        RandomNumberGenerator.Create().GetBytes(b)
        Return BitConverter.ToString(b).Replace("-", "")
    End Function

    ' The files waiting in an outbox folder, or those of a date range, delivered or not.
    Function Pick(folder As String, start As String, [end] As String) As List(Of String)
        Dim dir As String = Path.Combine(DataDir, "outbox", Safe(folder))
        Directory.CreateDirectory(Path.Combine(dir, "done"))
        If start = "" Then Return Directory.GetFiles(dir).OrderBy(Function(f) f).ToList()
        Dim d0 As Date = Date.Parse(start).Date, d1 As Date = If([end] = "", Date.MaxValue, Date.Parse([end]).Date)
        Return Directory.GetFiles(dir).Concat(Directory.GetFiles(Path.Combine(dir, "done"))).Where(Function(f) File.GetLastWriteTime(f).Date >= d0 AndAlso File.GetLastWriteTime(f).Date <= d1).OrderBy(Function(f) Path.GetFileName(f)).ToList()
    End Function

    Sub Delivered(files As List(Of String))
        For Each f As String In files.Where(Function(x) File.Exists(x) AndAlso Path.GetFileName(Path.GetDirectoryName(x)) <> "done")
            Dim target As String = Path.Combine(Path.GetDirectoryName(f), "done", Path.GetFileName(f))
            If File.Exists(target) Then File.Delete(target)
            File.Move(f, target)
        Next
    End Sub

    Function Keep(dir As String, name As String, data As Byte()) As String
        Directory.CreateDirectory(dir)
        Dim f As String = Path.Combine(dir, Now.ToString("yyyyMMdd-HHmmssfff") & "_" & Safe(name))
        File.WriteAllBytes(f, data)
        Return f.Substring(DataDir.Length + 1)
    End Function
#End Region

#Region "EBICS H003 / H005"
    ReadOnly Names As New Dictionary(Of String, String) From {
        {"000000", "EBICS_OK"}, {"011000", "EBICS_DOWNLOAD_POSTPROCESS_DONE"}, {"011001", "EBICS_DOWNLOAD_POSTPROCESS_SKIPPED"},
        {"061001", "EBICS_AUTHENTICATION_FAILED"}, {"061002", "EBICS_INVALID_REQUEST"}, {"061099", "EBICS_INTERNAL_ERROR"},
        {"061101", "EBICS_TX_RECOVERY_SYNC"}, {"090005", "EBICS_NO_DOWNLOAD_DATA_AVAILABLE"}, {"091002", "EBICS_INVALID_USER_OR_USER_STATE"},
        {"091003", "EBICS_USER_UNKNOWN"}, {"091005", "EBICS_INVALID_ORDER_TYPE"}, {"091008", "EBICS_BANK_PUBKEY_UPDATE_REQUIRED"},
        {"091010", "EBICS_INVALID_XML"}, {"091011", "EBICS_INVALID_HOST_ID"}, {"091101", "EBICS_TX_UNKNOWN_TXID"},
        {"091103", "EBICS_TX_MESSAGE_REPLAY"}, {"091104", "EBICS_TX_SEGMENT_NUMBER_EXCEEDED"}, {"091112", "EBICS_INVALID_ORDER_PARAMS"},
        {"091201", "EBICS_KEYMGMT_UNSUPPORTED_VERSION_SIGNATURE"}, {"091202", "EBICS_KEYMGMT_UNSUPPORTED_VERSION_AUTHENTICATION"},
        {"091203", "EBICS_KEYMGMT_UNSUPPORTED_VERSION_ENCRYPTION"}, {"091301", "EBICS_SIGNATURE_VERIFICATION_FAILED"}, {"091304", "EBICS_SIGNER_UNKNOWN"}}

    ' Business codes go in the body, technical codes in the header.
    Function InBody(code As String) As Boolean
        Return code.StartsWith("090") OrElse code.StartsWith("0913") OrElse code = "091112"
    End Function

    Sub Codes(header As XmlElement, body As XmlElement, r As Reply)
        Dim business As Boolean = InBody(r.Code)
        Dim text As String = "[" & If(Names.ContainsKey(r.Code), Names(r.Code), "EBICS_ERROR") & "] " & If(r.Detail = "", "OK", r.Detail)
        AddElement(header, "ReturnCode", If(business, "000000", r.Code))
        AddElement(header, "ReportText", If(business, "[EBICS_OK] OK", Left(text, 256)))
        AddElement(body, "ReturnCode", If(business, r.Code, "000000"), "authenticate=true")
    End Sub

    Sub DataTransfer(body As XmlElement, r As Reply)
        If r.Data Is Nothing Then Return
        Dim dt As XmlElement = AddElement(body, "DataTransfer")
        If r.Key IsNot Nothing Then
            Dim di As XmlElement = AddElement(dt, "DataEncryptionInfo", Nothing, "authenticate=true")
            AddElement(di, "EncryptionPubKeyDigest", Convert.ToBase64String(r.KeyDigest), "Version=E002;Algorithm=" & SHA256URI)
            AddElement(di, "TransactionKey", Convert.ToBase64String(r.Key))
        End If
        AddElement(dt, "OrderData", r.Data)
    End Sub

    Function KeyMgmtResponse(ns As String, r As Reply) As String
        Dim root As XmlElement = NewDoc("ebicsKeyManagementResponse", ns)
        root.SetAttribute("Version", If(ns = H005, "H005", "H003"))
        root.SetAttribute("Revision", "1")
        Dim h As XmlElement = AddElement(root, "header", Nothing, "authenticate=true")
        AddElement(h, "static")
        Dim m As XmlElement = AddElement(h, "mutable")
        Dim b As XmlElement = AddElement(root, "body")
        DataTransfer(b, r)
        Codes(m, b, r)
        Return root.OwnerDocument.OuterXml
    End Function

    Function EbicsResponse(ns As String, r As Reply) As String
        Dim root As XmlElement = NewDoc("ebicsResponse", ns)
        root.SetAttribute("Version", If(ns = H005, "H005", "H003"))
        root.SetAttribute("Revision", "1")
        Dim h As XmlElement = AddElement(root, "header", Nothing, "authenticate=true")
        Dim st As XmlElement = AddElement(h, "static")
        If r.TxId <> "" Then AddElement(st, "TransactionID", r.TxId)
        If r.NumSeg > 0 AndAlso r.Phase = "Initialisation" Then AddElement(st, "NumSegments", r.NumSeg.ToString())
        Dim m As XmlElement = AddElement(h, "mutable")
        AddElement(m, "TransactionPhase", r.Phase)
        If r.SegNo > 0 Then AddElement(m, "SegmentNumber", r.SegNo.ToString(), "lastSegment=" & r.Last.ToString().ToLower())
        If ns = H005 AndAlso r.OrderId <> "" Then AddElement(m, "OrderID", r.OrderId)
        Dim sig As XmlElement() = AuthSignature(root)
        Dim b As XmlElement = AddElement(root, "body")
        DataTransfer(b, r)
        Codes(m, b, r)
        Return Signed(root, sig)
    End Function

    Function Ebics(body As String) As String
        Dim doc As New XmlDocument() With {.PreserveWhitespace = True}
        Try
            doc.LoadXml(body)
        Catch ex As Exception
            Return EbicsResponse(H003, New Reply With {.Code = "091010", .Detail = ex.Message})
        End Try
        Dim root As XmlElement = doc.DocumentElement, ns As String = root.NamespaceURI
        If ns = H000 Then Return Hev()
        If ns = H002 Then Return Simplified(root)
        If ns <> H003 AndAlso ns <> H005 Then Return EbicsResponse(H003, New Reply With {.Code = "091010", .Detail = "Unknown namespace " & ns})
        Dim st As XmlNode = root.SelectSingleNode(LocalNamePath("header/static"))
        Dim host As String = TextAt(st, "HostID"), partner As String = TextAt(st, "PartnerID"), user As String = TextAt(st, "UserID")
        Dim ot As String = TextAt(st, "OrderDetails/OrderType") & TextAt(st, "OrderDetails/AdminOrderType")
        Dim s As Dictionary(Of String, String) = LoadSub(host, partner, user)
        Dim r As New Reply()
        Try
            Select Case root.LocalName
                Case "ebicsUnsecuredRequest"
                    KeyLetters(root, host, partner, user, ot, s, r)
                    Return KeyMgmtResponse(ns, r)
                Case "ebicsNoPubKeyDigestsRequest"
                    r.Code = SubState(host, s, r.Detail)
                    If r.Code = "" AndAlso Not Authentic(body, doc, s) Then r.Code = "061001" : r.Detail = "Authentication signature error"
                    If r.Code = "" Then r.Code = "000000" : EncryptFor(s, Encoding.UTF8.GetBytes(BankKeys(ns, host)), r, New List(Of String), True)
                    Log("HPB " & partner & "/" & user & " " & r.Code)
                    Return KeyMgmtResponse(ns, r)
                Case "ebicsRequest"
                    Request(body, doc, root, ns, host, partner, user, ot, s, r)
                    Return EbicsResponse(ns, r)
            End Select
            r.Code = "061002" : r.Detail = "Unknown request " & root.LocalName
        Catch ex As Exception
            Log("error: " & ex.ToString())
            r.Code = "061099" : r.Detail = ex.Message
        End Try
        Return EbicsResponse(ns, r)
    End Function

    Function Hev() As String
        Dim root As XmlElement = NewDoc("ebicsHEVResponse", H000)
        Dim sr As XmlElement = AddElement(root, "SystemReturnCode")
        AddElement(sr, "ReturnCode", "000000")
        AddElement(sr, "ReportText", "[EBICS_OK] OK")
        For Each v As String In Setting("versions").Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            AddElement(root, "VersionNumber", v.Split(":"c)(1).Trim(), "ProtocolVersion=" & v.Split(":"c)(0).Trim())
        Next
        Return root.OwnerDocument.OuterXml
    End Function

    ' INI and HIA: the order data is zlib-compressed, not encrypted; the user is ready once both are in.
    Sub KeyLetters(root As XmlElement, host As String, partner As String, user As String, ot As String, s As Dictionary(Of String, String), r As Reply)
        If Not InList("host_ids", host) Then r.Code = "091011" : r.Detail = "Unknown host " & host : Return
        ' With subscribers empty, any partner and user may send INI and HIA, and doing so creates
        ' its own record. An EBICS bank accepts key letters only from subscribers it has set up
        ' beforehand and answers 091003 otherwise.
        If Not InList("subscribers", partner & "/" & user) Then r.Code = "091003" : r.Detail = "Subscriber unknown" : Return
        Dim od As XmlDocument = LoadDoc(Inflate(Convert.FromBase64String(TextAt(root, "body/DataTransfer/OrderData"))))
        If s.ContainsKey("STATE") AndAlso s("STATE") = "SUSPENDED" Then s.Clear()
        Select Case ot
            Case "INI"
                If s.ContainsKey("INI") Then r.Code = "091002" : r.Detail = "INI already done" : Return
                If Not {"A005", "A006"}.Contains(TextAt(od, "//SignatureVersion")) Then r.Code = "091201" : Return
                s("A005") = KeyOf(od.SelectSingleNode(LocalNamePath("//SignaturePubKeyInfo")))
            Case "HIA"
                If s.ContainsKey("HIA") Then r.Code = "091002" : r.Detail = "HIA already done" : Return
                If TextAt(od, "//AuthenticationVersion") <> "X002" Then r.Code = "091202" : Return
                If TextAt(od, "//EncryptionVersion") <> "E002" Then r.Code = "091203" : Return
                s("X002") = KeyOf(od.SelectSingleNode(LocalNamePath("//AuthenticationPubKeyInfo")))
                s("E002") = KeyOf(od.SelectSingleNode(LocalNamePath("//EncryptionPubKeyInfo")))
            Case Else
                r.Code = "091005" : Return
        End Select
        ' The date of each letter is stored, and once both are in, SubState lets the subscriber
        ' work at once. An EBICS bank instead leaves the subscriber in the initialised state until
        ' it has checked the signed INI and HIA letters and released it.
        s(ot) = Now.ToString("s")
        SaveSub(host, partner, user, s)
        Journal(New Tx With {.Host = host, .Partner = partner, .User = user, .OrderType = ot, .Folder = ""}, 0, "000000", If(s.ContainsKey("INI") AndAlso s.ContainsKey("HIA"), "subscriber ready", "waiting for " & If(ot = "INI", "HIA", "INI")))
    End Sub

    ' HPB order data: the bank's X002 and E002 certificates and keys.
    Function BankKeys(ns As String, host As String) As String
        Dim root As XmlElement = NewDoc("HPBResponseOrderData", ns)
        For Each k In {Tuple.Create("Authentication", AuthKey, AuthCert, "X002"), Tuple.Create("Encryption", EncKey, EncCert, "E002")}
            Dim info As XmlElement = AddElement(root, k.Item1 & "PubKeyInfo")
            AddElement(AddElement(info, "ds:X509Data"), "ds:X509Certificate", Convert.ToBase64String(k.Item3))
            If ns = H003 Then
                Dim p As RSAParameters = k.Item2.ExportParameters(False)
                Dim kv As XmlElement = AddElement(AddElement(info, "PubKeyValue"), "ds:RSAKeyValue")
                AddElement(kv, "ds:Modulus", Convert.ToBase64String(p.Modulus))
                AddElement(kv, "ds:Exponent", Convert.ToBase64String(p.Exponent))
            End If
            AddElement(info, k.Item1 & "Version", k.Item4)
        Next
        AddElement(root, "HostID", host)
        Return root.OwnerDocument.OuterXml
    End Function

    Sub Request(body As String, doc As XmlDocument, root As XmlElement, ns As String, host As String, partner As String, user As String, ot As String, s As Dictionary(Of String, String), r As Reply)
        r.Phase = TextAt(root, "header/mutable/TransactionPhase")
        Dim tx As Tx = Nothing
        If r.Phase <> "Initialisation" Then
            r.TxId = TextAt(root, "header/static/TransactionID")
            If Not Transactions.TryGetValue(r.TxId, tx) Then r.Code = "091101" : r.Detail = "Unknown transaction " & r.TxId : r.TxId = "" : Return
            s = LoadSub(tx.Host, tx.Partner, tx.User)
            r.OrderId = tx.OrderId
            If Not Authentic(body, doc, s) Then r.Code = "061001" : r.Detail = "Authentication signature error" : Return
            If r.Phase = "Receipt" Then
                r.Code = If(TextAt(root, "body/TransferReceipt/ReceiptCode") = "0", "011000", "011001")
                If r.Code = "011000" Then Delivered(tx.Files)
                Transactions.Remove(tx.Id)
                Journal(tx, 0, r.Code, "receipt")
                Return
            End If
            r.SegNo = CInt(TextAt(root, "header/mutable/SegmentNumber"))
            If tx.Upload Then
                If r.SegNo > tx.NumSeg Then r.Code = "091104" : Return
                If r.SegNo <> tx.Segments.Count + 1 Then r.Code = "061101" : r.Detail = "Expected segment " & (tx.Segments.Count + 1) : r.SegNo = tx.Segments.Count + 1 : Return
                tx.Segments.Add(TextAt(root, "body/DataTransfer/OrderData"))
                r.Last = TextAt(root, "header/mutable/SegmentNumber/@lastSegment") = "true" OrElse r.SegNo = tx.NumSeg
                If r.Last Then
                    Transactions.Remove(tx.Id)
                    Received(tx, s, Decrypt(tx.Key, String.Concat(tx.Segments)), r)
                End If
            Else
                If r.SegNo > tx.Segments.Count Then r.Code = "091104" : Return
                r.Data = tx.Segments(r.SegNo - 1)
                r.Last = r.SegNo = tx.Segments.Count
            End If
            Return
        End If
        r.Code = SubState(host, s, r.Detail)
        If r.Code = "" AndAlso Not Authentic(body, doc, s) Then r.Code = "061001" : r.Detail = "Authentication signature error"
        ' Replay is judged only by the Nonce, which is kept in memory for the whole run and
        ' forgotten on restart. The request's Timestamp is never compared with the clock, whereas
        ' an EBICS bank also refuses requests whose Timestamp lies outside its tolerance window.
        If r.Code = "" AndAlso Not Nonces.Add(TextAt(root, "header/static/Nonce")) Then r.Code = "091103"
        Dim digests As XmlNode = root.SelectSingleNode(LocalNamePath("header/static/BankPubKeyDigests"))
        If r.Code = "" AndAlso Not (DigestOk(TextAt(digests, "Authentication"), AuthKey, AuthCert) AndAlso DigestOk(TextAt(digests, "Encryption"), EncKey, EncCert)) Then r.Code = "091008" : r.Detail = "Bank keys changed, HPB needed"
        If r.Code <> "" Then Return
        r.Code = "000000"
        tx = New Tx With {.Id = NewTxId(), .Host = host, .Partner = partner, .User = user, .OrderType = ot}
        tx.OrderId = If(ns = H005, NextOrderId(), TextAt(root, "header/static/OrderDetails/OrderID"))
        Dim od As XmlNode = root.SelectSingleNode(LocalNamePath("header/static/OrderDetails"))
        Dim service As XmlNode = od.SelectSingleNode(".//*[local-name()='Service']")
        If service IsNot Nothing Then
            tx.Folder = String.Join("_", {"ServiceName", "ServiceOption", "Scope", "MsgName", "Container"}.Select(Function(n) TextAt(service, n)).Where(Function(v) v <> ""))
        Else
            tx.Folder = TextAt(od, "/FileFormat")
        End If
        r.OrderId = tx.OrderId
        r.TxId = tx.Id
        Select Case ot
            Case "FUL", "BTU", "HCA", "HCS", "PUB", "SPR"
                tx.Upload = True
                If Not DigestOk(TextAt(root, "body/DataTransfer/DataEncryptionInfo/EncryptionPubKeyDigest"), EncKey, EncCert) Then r.Code = "091008" : r.TxId = "" : Return
                tx.Key = EncKey.Decrypt(Convert.FromBase64String(TextAt(root, "body/DataTransfer/DataEncryptionInfo/TransactionKey")), False)
                tx.SigXml = LoadDoc(Decrypt(tx.Key, TextAt(root, "body/DataTransfer/SignatureData")))
                tx.NumSeg = CInt("0" & TextAt(root, "header/static/NumSegments"))
                If ot = "SPR" Then r.TxId = "" : Received(tx, s, Encoding.UTF8.GetBytes(" "), r) : Return
                Transactions(tx.Id) = tx
            Case "FDL", "BTD", "HPD", "HTD", "HKD", "PTK", "HAC"
                Dim data As Byte() = Nothing
                Dim range As XmlNode = od.SelectSingleNode(".//*[local-name()='DateRange']")
                Select Case ot
                    Case "FDL", "BTD"
                        tx.Files = Pick(tx.Folder, TextAt(range, "Start"), TextAt(range, "End"))
                        If tx.Files.Count > 0 Then data = tx.Files.SelectMany(Function(f) File.ReadAllBytes(f)).ToArray()
                    Case "HPD" : data = Encoding.UTF8.GetBytes(Hpd(ns, host))
                    Case "HTD", "HKD" : data = Encoding.UTF8.GetBytes(Htd(ns, ot, host, partner, user))
                    Case "PTK" : data = Ptk(partner, user)
                    Case "HAC" : data = Hac(partner, user)
                End Select
                If data Is Nothing OrElse data.Length = 0 Then r.Code = "090005" : r.Detail = "No data for " & ot & " " & tx.Folder : r.TxId = "" : Journal(tx, 0, r.Code, "nothing to download") : Return
                EncryptFor(s, data, r, tx.Segments)
                Transactions(tx.Id) = tx
                Journal(tx, data.Length, "000000", "download of " & tx.Files.Count & " file(s) in " & tx.Segments.Count & " segment(s)")
            Case Else
                r.Code = "091005" : r.Detail = "Order type " & ot & " not served" : r.TxId = ""
        End Select
    End Sub

    ' The end of an upload: every signature is checked against its signer's A005 key, then the order is done.
    Sub Received(tx As Tx, s As Dictionary(Of String, String), data As Byte(), r As Reply)
        Dim signatures As XmlNodeList = tx.SigXml.SelectNodes(LocalNamePath("//OrderSignatureData"))
        If signatures.Count = 0 Then r.Code = "091301" : r.Detail = "No signature"
        For Each sig As XmlNode In signatures
            Dim signer As Dictionary(Of String, String) = LoadSub(tx.Host, TextAt(sig, "PartnerID"), TextAt(sig, "UserID"))
            If Not signer.ContainsKey("A005") Then r.Code = "091304" : r.Detail = "Signer " & TextAt(sig, "PartnerID") & "/" & TextAt(sig, "UserID") & " unknown" : Exit For
            If Not A005Ok(signer("A005"), data, Convert.FromBase64String(TextAt(sig, "SignatureValue"))) Then r.Code = "091301" : r.Detail = "A005 signature of " & TextAt(sig, "UserID") & " does not match the order data" : Exit For
        Next
        If r.Code <> "000000" Then Journal(tx, data.Length, r.Code, r.Detail) : Return
        Select Case tx.OrderType
            Case "FUL", "BTU"
                Dim f As String = Keep(Path.Combine(DataDir, "inbox", Safe(tx.Folder)), tx.Partner & "_" & tx.User & "_" & tx.OrderId, data)
                Journal(tx, data.Length, r.Code, "kept as " & f)
            Case "SPR"
                s("STATE") = "SUSPENDED"
                SaveSub(tx.Host, tx.Partner, tx.User, s)
                Journal(tx, 0, r.Code, "subscriber suspended")
            Case Else
                Dim od As XmlDocument = LoadDoc(data)
                For Each k In {Tuple.Create("A005", "SignaturePubKeyInfo"), Tuple.Create("X002", "AuthenticationPubKeyInfo"), Tuple.Create("E002", "EncryptionPubKeyInfo")}
                    Dim info As XmlNode = od.SelectSingleNode(LocalNamePath("//" & k.Item2))
                    If info IsNot Nothing Then s(k.Item1) = KeyOf(info)
                Next
                SaveSub(tx.Host, tx.Partner, tx.User, s)
                Journal(tx, data.Length, r.Code, "keys replaced")
        End Select
    End Sub

    Function Hpd(ns As String, host As String) As String
        Dim root As XmlElement = NewDoc("HPDResponseOrderData", ns)
        Dim ap As XmlElement = AddElement(root, "AccessParams")
        AddElement(ap, "URL", Url, "valid_from=" & Date.Today.ToString("yyyy-MM-ddTHH:mm:ss"))
        AddElement(ap, "Institute", Setting("bank_name"))
        AddElement(ap, "HostID", host)
        Dim pp As XmlElement = AddElement(root, "ProtocolParams")
        Dim v As XmlElement = AddElement(pp, "Version")
        AddElement(v, "Protocol", String.Join(" ", Setting("versions").Split(","c).Select(Function(x) x.Split(":"c)(0).Trim())))
        AddElement(v, "Authentication", "X002")
        AddElement(v, "Encryption", "E002")
        AddElement(v, "Signature", "A005")
        AddElement(pp, "Recovery", Nothing, "supported=true")
        AddElement(pp, "PreValidation", Nothing, "supported=false")
        If ns = H003 Then AddElement(pp, "X509Data", Nothing, "supported=true;persistent=false")
        AddElement(pp, "ClientDataDownload", Nothing, "supported=true")
        AddElement(pp, "DownloadableOrderData", Nothing, "supported=true")
        Return root.OwnerDocument.OuterXml
    End Function

    ' HTD (this user) and HKD (every user of the partner): the account of the settings, the order types served
    ' and the file formats the partner has sent and may fetch.
    Function Htd(ns As String, ot As String, host As String, partner As String, user As String) As String
        Dim root As XmlElement = NewDoc(ot & "ResponseOrderData", ns)
        Dim pi As XmlElement = AddElement(root, "PartnerInfo")
        AddElement(AddElement(pi, "AddressInfo"), "Name", Setting("partner_name"))
        AddElement(AddElement(pi, "BankInfo"), "HostID", host)
        Dim acc As XmlElement = AddElement(pi, "AccountInfo", Nothing, "ID=ACC1;Currency=" & Setting("account_currency"))
        AddElement(acc, "AccountNumber", Setting("account_iban"), "international=true")
        AddElement(acc, "BankCode", Setting("account_bic"), "international=true")
        AddElement(acc, "AccountHolder", Setting("partner_name"))
        Dim types As New List(Of String) From {"FUL", "FDL", "HPB", "HPD", "HTD", "HKD", "PTK", "HCA", "HCS", "PUB", "SPR"}
        For Each o As String In types
            Dim oi As XmlElement = AddElement(pi, "OrderInfo")
            AddElement(oi, "OrderType", o)
            AddElement(oi, "TransferType", If({"FUL", "HCA", "HCS", "PUB", "SPR"}.Contains(o), "Upload", "Download"))
            Dim formats As IEnumerable(Of String) = JournalLines(partner, "").Where(Function(c) c(4) = o AndAlso c(6) <> "").Select(Function(c) c(6)).Distinct()
            AddElement(oi, "Description", o & If(formats.Any(), " " & String.Join(" ", formats), ""))
        Next
        Dim users As IEnumerable(Of String) = If(ot = "HTD", {user}, Directory.GetFiles(Path.GetDirectoryName(SubFile(host, partner, user)), "*.txt").Select(Function(f) Path.GetFileNameWithoutExtension(f)))
        For Each u As String In users
            Dim s As Dictionary(Of String, String) = LoadSub(host, partner, u)
            Dim ui As XmlElement = AddElement(root, "UserInfo")
            AddElement(ui, "UserID", u, "Status=" & If(s.ContainsKey("STATE"), "3", If(s.ContainsKey("INI") AndAlso s.ContainsKey("HIA"), "1", "2")))
            AddElement(ui, "Name", u)
            Dim p As XmlElement = AddElement(ui, "Permission")
            AddElement(p, "OrderTypes", String.Join(" ", types))
            AddElement(p, "AccountID", "ACC1")
        Next
        Return root.OwnerDocument.OuterXml
    End Function

    ' PTK: the customer protocol, a text line per order of this user.
    Function Ptk(partner As String, user As String) As Byte()
        Return Latin1.GetBytes(String.Join(vbCrLf, JournalLines(partner, user).Select(Function(c) String.Format("{0} {1,-4} {2,-4} {3,-25} {4,10} {5} {6}", c(0), c(4), c(5), c(6), c(7), c(8), c(9)))) & vbCrLf)
    End Function

    ' HAC: a pain.002 with one payment information status per upload of the partner.
    Function Hac(partner As String, user As String) As Byte()
        Dim orders As List(Of String()) = JournalLines(partner, "").Where(Function(c) {"FUL", "BTU"}.Contains(c(4))).ToList()
        If orders.Count = 0 Then Return Nothing
        Dim root As XmlElement = NewDoc("Document", "urn:iso:std:iso:20022:tech:xsd:pain.002.001.03")
        Dim rpt As XmlElement = AddElement(root, "CstmrPmtStsRpt")
        Dim gh As XmlElement = AddElement(rpt, "GrpHdr")
        AddElement(gh, "MsgId", "HAC" & Now.ToString("yyyyMMddHHmmssfff"))
        AddElement(gh, "CreDtTm", Now.ToString("yyyy-MM-ddTHH:mm:ss"))
        AddElement(AddElement(gh, "InitgPty"), "Nm", Setting("bank_name"))
        Dim og As XmlElement = AddElement(rpt, "OrgnlGrpInfAndSts")
        AddElement(og, "OrgnlMsgId", "EBICS-BOX")
        AddElement(og, "OrgnlMsgNmId", "EBICS")
        For Each c As String() In orders
            Dim pis As XmlElement = AddElement(rpt, "OrgnlPmtInfAndSts")
            AddElement(pis, "OrgnlPmtInfId", c(5))
            Dim sri As XmlElement = AddElement(pis, "StsRsnInf")
            AddElement(AddElement(sri, "Orgtr"), "Nm", c(2) & "/" & c(3))
            AddElement(AddElement(sri, "Rsn"), "Cd", If(c(8) = "000000", "DS0A", "DS0B"))
            AddElement(sri, "AddtlInf", Left("OrderType=" & c(4) & " " & c(6) & " " & c(0) & " " & c(9), 105))
        Next
        Return Encoding.UTF8.GetBytes(root.OwnerDocument.OuterXml)
    End Function
#End Region

#Region "ETEBAC3 over the Internet: H002 exchange and web gateway"
    Function Waiting() As List(Of String)
        Dim dir As String = Path.Combine(DataDir, "etebac", "out")
        Directory.CreateDirectory(Path.Combine(dir, "done"))
        Return Directory.GetFiles(dir).OrderBy(Function(f) f).ToList()
    End Function

    Function CardName(card As String) As String
        Return Safe(card.Trim().Replace(" ", ""))
    End Function

    ' The simplified exchange: no keys; SCT sends, EXT fetches, each segment zlib-compressed on its own.
    Function Simplified(root As XmlElement) As String
        Dim st As XmlNode = root.SelectSingleNode(LocalNamePath("header/static"))
        Dim r As New Reply With {.Phase = TextAt(root, "header/mutable/TransactionPhase"), .TxId = TextAt(st, "TransactionID")}
        Dim tx As Tx = Nothing
        If r.Phase = "Initialisation" Then
            If TextAt(st, "PartnerID") = "" OrElse Setting("refused_clients") <> "" AndAlso InList("refused_clients", TextAt(st, "PartnerID")) Then
                r.Code = "091002" : r.Detail = "NOK0002"
            Else
                tx = New Tx With {.Id = NewTxId(), .Host = TextAt(st, "OrderDetails/CodeBanque"), .Partner = TextAt(st, "PartnerID"), .User = TextAt(st, "UserID"), .OrderType = TextAt(st, "OrderDetails/OrderType"), .OrderId = ""}
                tx.Card = Latin1.GetString(Convert.FromBase64String(TextAt(st, "OrderDetails/CarteParametre")))
                tx.Upload = tx.OrderType = "SCT"
                tx.Folder = CardName(tx.Card)
                Transactions(tx.Id) = tx
                r.TxId = tx.Id
            End If
        ElseIf Not Transactions.TryGetValue(r.TxId, tx) Then
            r.Code = "091101" : r.Detail = "NOK8999"
        ElseIf r.Phase = "Transfer" Then
            r.SegNo = CInt(TextAt(root, "header/mutable/SegmentNumber"))
            If r.SegNo <> tx.Segments.Count + 1 Then
                r.Code = "061101" : r.SegNo = tx.Segments.Count
            Else
                Dim part As Byte() = Inflate(Convert.FromBase64String(TextAt(root, "body/DataTransfer/OrderData")))
                tx.Buffer.Write(part, 0, part.Length)
                tx.Segments.Add("")
                r.Last = TextAt(root, "header/mutable/SegmentNumber/@lastSegment") = "true"
                If r.Last Then
                    Transactions.Remove(tx.Id)
                    Journal(tx, tx.Buffer.Length, "000000", "kept as " & Keep(Path.Combine(DataDir, "etebac", "in"), tx.Folder, tx.Buffer.ToArray()))
                End If
            End If
        ElseIf TextAt(root, "body/TransferReceipt/ReceiptCode") = "" Then
            tx.Files = Waiting()
            If tx.Files.Count = 0 Then
                r.Code = "090005" : r.Detail = "AUCUN FICHIER DISPONIBLE"
            Else
                Dim data As Byte() = tx.Files.SelectMany(Function(f) File.ReadAllBytes(f)).ToArray()
                r.Data = Convert.ToBase64String(Deflate(data))
                r.Detail = "NOMBRE ENREGISTREMENTS : " & data.Count(Function(x) x = 10)
            End If
        Else
            Delivered(tx.Files)
            Transactions.Remove(tx.Id)
            Journal(tx, 0, "011000", "receipt")
            r.Code = "011000"
        End If
        Dim resp As XmlElement = NewDoc("ebicsResponse", H002)
        resp.SetAttribute("Version", "H002")
        resp.SetAttribute("Revision", "1")
        Dim h As XmlElement = AddElement(resp, "header", Nothing, "authenticate=true")
        If r.TxId <> "" Then AddElement(AddElement(h, "static"), "TransactionID", r.TxId) Else AddElement(h, "static")
        Dim m As XmlElement = AddElement(h, "mutable")
        AddElement(m, "TransactionPhase", r.Phase)
        If r.SegNo > 0 OrElse r.Code = "061101" Then AddElement(m, "SegmentNumber", r.SegNo.ToString(), "lastSegment=" & r.Last.ToString().ToLower())
        AddElement(m, "ReturnCode", r.Code)
        AddElement(m, "ReportText", If(r.Code.StartsWith("0") AndAlso r.Code < "06", "[EBICS_OK] ", "[EBICS_ERROR]") & r.Detail)
        Dim b As XmlElement = AddElement(resp, "body")
        DataTransfer(b, r)
        AddElement(b, "ReturnCode", r.Code, "authenticate=true")
        Return resp.OwnerDocument.OuterXml
    End Function

    ReadOnly Gateways As New Dictionary(Of String, Tx)

    ' The gateway pages: plain text answers, "message=..." for a refusal.
    Function Gateway(page As String, rawUrl As String) As Byte()
        Dim q As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If rawUrl.Contains("?") Then
            For Each p As String In rawUrl.Substring(rawUrl.IndexOf("?"c) + 1).Split("&"c)
                q(p.Split("="c)(0)) = Uri.UnescapeDataString(p.Substring(p.IndexOf("="c) + 1))
            Next
        End If
        Dim v = Function(k As String) If(q.ContainsKey(k), q(k), "")
        Dim clients As String = Path.Combine(DataDir, "gateway-clients.txt")
        Dim known As List(Of String) = If(File.Exists(clients), File.ReadAllLines(clients).ToList(), New List(Of String))
        Dim tx As Tx = Nothing
        Dim answer As String
        If page <> "attribution.php" AndAlso page <> "connexion.php" AndAlso Not Gateways.TryGetValue(v("num_transaction"), tx) Then Return Latin1.GetBytes("message=TRANSACTION INCONNUE")
        Select Case page
            Case "attribution.php"
                If Setting("refused_clients") <> "" AndAlso InList("refused_clients", v("num_serie_pie")) Then Return Latin1.GetBytes("message=CLIENT NON HABILITE")
                answer = (known.Count + 1001).ToString()
                File.AppendAllText(clients, answer & ";" & v("num_serie") & ";" & v("num_serie_pie") & vbLf)
            Case "connexion.php"
                If Not known.Any(Function(l) l.Split(";"c)(0) = v("id_client")) OrElse (Setting("refused_clients") <> "" AndAlso InList("refused_clients", v("num_serie_pie"))) Then Return Latin1.GetBytes("message=CLIENT INCONNU")
                tx = New Tx With {.Id = (Gateways.Count + 1).ToString(), .Partner = v("num_serie_pie"), .User = v("id_client"), .OrderType = v("sens"), .OrderId = "", .Host = v("serveur"), .Card = v("carteparam")}
                tx.Upload = tx.OrderType = "ALLER"
                tx.Folder = CardName(tx.Card)
                If Not tx.Upload Then tx.Files = Waiting()
                Gateways(tx.Id) = tx
                answer = tx.Id
            Case "upload.php"
                If v("finfichier") = "OK" Then
                    Dim data As Byte() = tx.Buffer.ToArray()
                    If v("mode_zip") = "true" Then
                        Dim hex As String = Latin1.GetString(data).Trim()
                        Dim zip As Byte() = Enumerable.Range(0, hex.Length \ 2).Select(Function(i) Convert.ToByte(hex.Substring(i * 2, 2), 16)).ToArray()
                        Using z As New ICSharpCode.SharpZipLib.Zip.ZipFile(New MemoryStream(zip)), o As New MemoryStream()
                            z.GetInputStream(z(0)).CopyTo(o)
                            data = o.ToArray()
                        End Using
                    End If
                    tx.Segments.Add(Keep(Path.Combine(DataDir, "etebac", "in"), tx.Folder, data))
                    Journal(tx, data.Length, "000000", "kept as " & tx.Segments(0))
                Else
                    Dim part As Byte() = Latin1.GetBytes(v("donneesfichier").Replace("|", " ").Replace("~", "+").Replace("@@", vbLf))
                    tx.Buffer.Write(part, 0, part.Length)
                End If
                answer = "OKFICHIER"
            Case "infos.php"
                answer = If(tx.Upload, If(tx.Segments.Count > 0, "OK", ""), If(tx.Files.Count > 0, "OK", "message=AUCUN FICHIER DISPONIBLE"))
            Case "infofichier.php"
                answer = tx.Files.Sum(Function(f) New FileInfo(f).Length).ToString()
            Case "download.php"
                Return tx.Files.SelectMany(Function(f) File.ReadAllBytes(f)).ToArray()
            Case "deconnexion.php"
                If Not tx.Upload AndAlso v("reponse") = "OK" Then Delivered(tx.Files) : Journal(tx, 0, "OK", "delivered " & tx.Files.Count & " file(s)")
                Gateways.Remove(tx.Id)
                answer = "OKdeconnexion"
            Case Else
                answer = "message=PAGE INCONNUE"
        End Select
        Return Latin1.GetBytes(answer)
    End Function
#End Region
End Module
