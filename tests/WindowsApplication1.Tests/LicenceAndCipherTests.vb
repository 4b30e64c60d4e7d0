Imports WindowsApplication1

Public Class LicenceAndCipherTests

    <Fact>
    Public Sub CrypterThenDeCrypterGivesTheTextBack()
        ' Crypter yields three characters for each clear character: the 20-character text gives
        ' 60. DeCrypter must then restore the text exactly.
        Dim chiffre As String = cryptage.Crypter("oui-Mot de passe 123")
        Assert.NotEqual("oui-Mot de passe 123", chiffre)
        Assert.Equal(3 * "oui-Mot de passe 123".Length, chiffre.Length)
        Assert.Equal("oui-Mot de passe 123", cryptage.DeCrypter(chiffre))
    End Sub

    <Fact>
    Public Sub ControleHabilitationRefusesEmptyOrMalformedSerial()
        ' Each refused serial comes with a different index: an empty one, a short one with
        ' letters, and one of zero digits.
        Assert.False(ControleHabilitation.Controle_Habilitation("", ControleHabilitation.Index_teletransmission))
        Assert.False(ControleHabilitation.Controle_Habilitation("ABC-12", ControleHabilitation.Index_EBICS))
        Assert.False(ControleHabilitation.Controle_Habilitation("0-00", ControleHabilitation.index_SWIFTNet))
    End Sub

    <Fact>
    Public Sub DechiffrementGivesBackTheExactClearDataAndRefusesACutDownload()
        Dim dossier As String = Path.Combine(Path.GetTempPath(), "Dechiffrement-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        Dim encr As String = Path.Combine(dossier, "encr.p12")
        Dim zaldalix As New ClsZALDALIX()
        ' Zero means success. Three PKCS12 files protected by "secret" are written in the
        ' temporary folder. The password list is then cleared and given this single profile entry,
        ' so the encryption certificate is looked up only through it.
        Assert.Equal(0, zaldalix.ZaldaLix_Generate_Certificate("PROFIL", Path.Combine(dossier, "sign.p12"), encr, Path.Combine(dossier, "auth.p12"), "secret"))
        Classes_Teletransmission_EBICS.gListeClsPassword.Clear()
        Classes_Teletransmission_EBICS.gListeClsPassword.Add(New Classes_Teletransmission_EBICS.CLSPassword With {.profil = "PROFIL", .CertificateConfig = "PKCS12;" & encr, .password = "secret"})
        zaldalix.Params_Encr = New Classes_Teletransmission_EBICS.CLSParamCertificat("PKCS12;" & encr)
        ' As the bank sends it: 20 bytes, no whole number of AES blocks, under a key for the encryption certificate.
        Dim clair As Byte() = Text.Encoding.ASCII.GetBytes("0302    0000001  VIR")
        ' The key is made for the encryption certificate's raw data. EncryptedKey is kept because
        ' every decryption below needs it with the encrypted bytes.
        Assert.Equal(0, zaldalix.ZaldaLix_Generate_AESKEY(New X509Data With {.X509Certificate = New System.Security.Cryptography.X509Certificates.X509Certificate2(encr, "secret").RawData}))
        ' Encryption works on a clone, so clair stays untouched for the comparisons.
        Dim cle As Byte() = zaldalix.EncryptedKey, donnees As Byte() = CType(clair.Clone(), Byte())
        Assert.Equal(0, zaldalix.Chiffrement_AES(donnees))
        donnees = zaldalix.EncryptedData
        Assert.Equal(0, zaldalix.DeChiffrement_AES(cle, donnees))
        Assert.Equal(clair, zaldalix.ClearData)
        Assert.Equal(0, zaldalix.DeChiffrement_AES_Bouncy(cle, donnees))
        Assert.Equal(clair, zaldalix.ClearData)
        Dim tampon As String = Path.Combine(dossier, "tampon")
        File.WriteAllBytes(tampon, donnees)
        ' The overload taking a path decrypts the file in place, so the file then holds the clear
        ' bytes.
        Assert.Equal(0, zaldalix.DeChiffrement_AES_Bouncy(cle, tampon))
        Assert.Equal(clair, File.ReadAllBytes(tampon))

        ' Fifteen bytes is less than one 16-byte AES block, so both decryptions must return a
        ' non-zero code.
        Dim coupe As Byte() = donnees.Take(15).ToArray()
        Assert.NotEqual(0, zaldalix.DeChiffrement_AES(cle, coupe))
        Assert.NotEqual(0, zaldalix.DeChiffrement_AES_Bouncy(cle, coupe))
        Directory.Delete(dossier, True)
    End Sub

End Class
