''' <summary>
''' Reversibly encodes a password with a repeating key. Crypter XORs each character with a key
''' character and writes the result as a three-digit decimal code. DeCrypter turns each three-digit
''' group back into a character and XORs it with the same key character, which restores the text.
''' </summary>
Module cryptage

    Public Function Crypter(ByVal strPWD As String) As String

        Dim i As Long
        Dim intNumAsc As Integer
        Dim intNumCle As Integer
        Dim strCleDeCryptage As String
        Dim strMdpCrypte As String

        strCleDeCryptage = "CLE_CRYPTAGE_A_DEFINIR"
        strMdpCrypte = ""

        For i = 1 To Len(strPWD)
            intNumAsc = Asc(Mid(strPWD, i, 1))
            ' For i = 1 the key position is 2, and it wraps to 1 when i equals the key length.
            ' DeCrypter uses the same formula, so the positions match.
            intNumCle = Asc(Mid(strCleDeCryptage, (i Mod Len(strCleDeCryptage) + 1), 1))
            strMdpCrypte = strMdpCrypte & Format(Asc(Chr(intNumAsc Xor intNumCle)), "000")
        Next i

        Crypter = strMdpCrypte

    End Function

    Public Function DeCrypter(ByVal strPWD As String) As String

        Dim i As Long
        Dim intNumAsc As Integer
        Dim intNumCle As Integer
        Dim strCleDeCryptage As String
        Dim strMdpDeCrypte As String
        Dim strMdpCryptetmp As String


        strCleDeCryptage = "CLE_CRYPTAGE_A_DEFINIR"
        strMdpDeCrypte = ""
        strMdpCryptetmp = ""

        For i = 1 To Len(strPWD) Step 3
            strMdpCryptetmp = strMdpCryptetmp & Chr(Mid(strPWD, i, 3))
        Next i

        For i = 1 To Len(strMdpCryptetmp)
            intNumAsc = Asc(Mid(strMdpCryptetmp, i, 1))
            intNumCle = Asc(Mid(strCleDeCryptage, (i Mod Len(strCleDeCryptage) + 1), 1))
            strMdpDeCrypte = strMdpDeCrypte & Chr(intNumAsc Xor intNumCle)
        Next i

        DeCrypter = strMdpDeCrypte

    End Function

End Module
