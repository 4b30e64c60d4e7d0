Imports WindowsApplication1

Public Class LicenceAndCipherTests

    <Fact>
    Public Sub CrypterThenDeCrypterGivesTheTextBack()
        Dim chiffre As String = cryptage.Crypter("oui-Mot de passe 123")
        Assert.NotEqual("oui-Mot de passe 123", chiffre)
        Assert.Equal(3 * "oui-Mot de passe 123".Length, chiffre.Length)
        Assert.Equal("oui-Mot de passe 123", cryptage.DeCrypter(chiffre))
    End Sub

    <Fact>
    Public Sub ControleHabilitationRefusesEmptyOrMalformedSerial()
        Assert.False(ControleHabilitation.Controle_Habilitation("", ControleHabilitation.Index_teletransmission))
        Assert.False(ControleHabilitation.Controle_Habilitation("ABC-12", ControleHabilitation.Index_EBICS))
        Assert.False(ControleHabilitation.Controle_Habilitation("0-00", ControleHabilitation.index_SWIFTNet))
    End Sub

End Class
