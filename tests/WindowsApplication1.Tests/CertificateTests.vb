Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

' PKCS#12 certificates made by the program.
Public Class CertificateTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test writes its .p12 files into its own
    ''' folder under the temp path.
    ''' </summary>
    Private ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "CertificateTests-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Dossier)
    End Sub

    <Fact>
    Public Sub GeneratedTripleLoadsWithItsPasswordAndSigns()
        Dim sign = Path.Combine(Dossier, "sign.p12"), encr = Path.Combine(Dossier, "encr.p12"), auth = Path.Combine(Dossier, "auth.p12")
        ' The call must answer 0 and leave three PKCS#12 files, all protected by the password
        ' "secret".
        Assert.Equal(0, New ClsZALDALIX().ZaldaLix_Generate_Certificate("PROFIL", sign, encr, auth, "secret"))

        ' Each file is paired with the one key usage it must carry: sign with NonRepudiation, encr
        ' with KeyEncipherment and auth with DigitalSignature. Single() demands exactly one
        ' key-usage extension, and Equal demands that flag alone, with no other bit set.
        For Each role In {Tuple.Create(sign, X509KeyUsageFlags.NonRepudiation), Tuple.Create(encr, X509KeyUsageFlags.KeyEncipherment), Tuple.Create(auth, X509KeyUsageFlags.DigitalSignature)}
            Dim certificat As New X509Certificate2(role.Item1, "secret")
            Assert.True(certificat.HasPrivateKey)
            Assert.Equal(role.Item2, certificat.Extensions.OfType(Of X509KeyUsageExtension)().Single().KeyUsages)
            Assert.ThrowsAny(Of CryptographicException)(Function() New X509Certificate2(role.Item1, "faux"))
        Next

        Dim donnees = System.Text.Encoding.UTF8.GetBytes("<SignedInfo>ordre</SignedInfo>")
        Dim signature As Byte() = Nothing, hash As Byte() = Nothing
        ' The signing call gets only the file path, so this entry pairs that path with its
        ' password. The list is emptied afterwards so that later tests start without it.
        Classes_Teletransmission_EBICS.gListeClsPassword.Add(New Classes_Teletransmission_EBICS.CLSPassword With {.CertificateConfig = sign, .password = "secret"})
        Try
            ' Signature_RSA must answer False here, and the next lines then check that the
            ' signature is valid, so the test takes False as success.
            Assert.False(ClsZALDALIX.Signature_RSA(donnees, sign, 0, signature, 0, hash))
        Finally
            Classes_Teletransmission_EBICS.gListeClsPassword.Clear()
        End Try
        Dim clePublique = CType(New X509Certificate2(sign, "secret").PublicKey.Key, RSA)
        ' Verifying with the certificate's public key, SHA-256 and PKCS#1 v1.5 padding shows that
        ' the signature was made over the raw bytes with that scheme.
        Assert.True(clePublique.VerifyData(donnees, signature, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1))
    End Sub
End Class
