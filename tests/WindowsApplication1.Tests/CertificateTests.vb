Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

' PKCS#12 certificates made by the program, and the PKCS#11 token it signs with. The token tests
' need SOFTHSM2_CONF set to a token made by tests/servers/softhsm-token.sh (PIN 1234).
Public Class CertificateTests
    Private Const ModulePKCS11 As String = "/usr/lib/softhsm/libsofthsm2.so"
    Private ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "CertificateTests-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' PKCS11Helper logs into the log folder beside the program.
        Directory.CreateDirectory(Path.Combine(System.Windows.Forms.Application.StartupPath, "log"))
        Directory.CreateDirectory(Dossier)
    End Sub

    <Fact>
    Public Sub GeneratedTripleLoadsWithItsPasswordAndSigns()
        Dim sign = Path.Combine(Dossier, "sign.p12"), encr = Path.Combine(Dossier, "encr.p12"), auth = Path.Combine(Dossier, "auth.p12")
        Assert.Equal(0, New ClsZALDALIX().ZaldaLix_Generate_Certificate("PROFIL", sign, encr, auth, "secret"))

        For Each role In {Tuple.Create(sign, X509KeyUsageFlags.NonRepudiation), Tuple.Create(encr, X509KeyUsageFlags.KeyEncipherment), Tuple.Create(auth, X509KeyUsageFlags.DigitalSignature)}
            Dim certificat As New X509Certificate2(role.Item1, "secret")
            Assert.True(certificat.HasPrivateKey)
            Assert.Equal(role.Item2, certificat.Extensions.OfType(Of X509KeyUsageExtension)().Single().KeyUsages)
            Assert.ThrowsAny(Of CryptographicException)(Function() New X509Certificate2(role.Item1, "faux"))
        Next

        Dim donnees = System.Text.Encoding.UTF8.GetBytes("<SignedInfo>ordre</SignedInfo>")
        Dim signature As Byte() = Nothing, hash As Byte() = Nothing
        Classes_Teletransmission_EBICS.gListeClsPassword.Add(New Classes_Teletransmission_EBICS.CLSPassword With {.CertificateConfig = sign, .password = "secret"})
        Try
            Assert.False(ClsZALDALIX.Signature_RSA(donnees, sign, 0, signature, 0, hash))
        Finally
            Classes_Teletransmission_EBICS.gListeClsPassword.Clear()
        End Try
        Dim clePublique = CType(New X509Certificate2(sign, "secret").PublicKey.Key, RSA)
        Assert.True(clePublique.VerifyData(donnees, signature, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1))
    End Sub

    <Fact>
    Public Sub TokenCertificateIsListed()
        Dim certificat = Assert.Single(PKCS11Helper.GetListeCertificats(ModulePKCS11, ""))
        Dim attendu = Path.Combine(Path.GetDirectoryName(Environment.GetEnvironmentVariable("SOFTHSM2_CONF")), "cert.der")
        Assert.Equal(Convert.ToBase64String(File.ReadAllBytes(attendu)), certificat.RawData)
        Assert.Equal("Token Tests", certificat.CommonName)
        Assert.Equal(ModulePKCS11, certificat.CheminDLL)
    End Sub

    <Fact>
    Public Sub TokenRefusesWrongPinAndSignsHashWithRightPin()
        Dim certificat = Assert.Single(PKCS11Helper.GetListeCertificats(ModulePKCS11, ""))
        Dim verrouille As Boolean
        Assert.False(PKCS11Helper.isCodePinCorrect(ModulePKCS11, "0000", certificat.RawData, verrouille))
        Assert.False(verrouille)

        ' EbicsSign finds the token through the [PKCS11] section of the program's INI file.
        WindowsApplication1.General.IniFile = Path.Combine(Dossier, "bp_etew.ini")
        File.WriteAllText(WindowsApplication1.General.IniFile, "[PKCS11]" & vbCrLf & "PROVIDERS=" & ModulePKCS11 & ";" & vbCrLf & "ADD_MISSING_PROVIDERS=FALSE" & vbCrLf)
        Dim hash = SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes("ordre de virement"))
        Dim signature As Byte() = Nothing
        Dim parametres As New Classes_Teletransmission_EBICS.CLSParamCertificat("PKCS11;PEM=" & certificat.RawData)
        Assert.Equal(0, PKCS11Helper.EbicsSign(True, parametres, hash, "1234", signature))

        Dim clePublique = CType(New X509Certificate2(Convert.FromBase64String(certificat.RawData)).PublicKey.Key, RSA)
        Assert.True(clePublique.VerifyHash(hash, signature, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1))
    End Sub
End Class
