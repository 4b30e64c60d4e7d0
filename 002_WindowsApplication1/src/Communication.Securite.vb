Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Partial Public Module Communication

    ''' <summary>
    ''' Key of the .sig files (signatures kept beside a signed file).
    ''' </summary>
    Private Const CleTripleDes As String = "CLE_CRYPTAGE_A_DEFINIR"

    ''' <summary>
    ''' True when the profile has the right to transmit (SIGN_PROFIL.DROITS_T = 1), as DROITS_S
    ''' gives the right to sign.
    ''' </summary>
    Public Function Verification_Droits_T(ByVal Profil As String) As Boolean
        Dim lstParam As New List(Of System.Data.SqlClient.SqlParameter)
        lstParam.Add(New System.Data.SqlClient.SqlParameter("@PROFIL_SE", Profil))
        Dim DtbProfil As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase("SELECT * FROM SIGN_PROFIL WHERE PROFIL_SE = @PROFIL_SE AND DROITS_T = 1;", Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, lstParam)
        Return DtbProfil IsNot Nothing AndAlso DtbProfil.Rows.Count > 0
    End Function

    Private Function CreerTripleDes() As TripleDES
        Dim Algo As TripleDES = TripleDES.Create()
        Using Sha As SHA256 = SHA256.Create()
            Algo.Key = Sha.ComputeHash(Encoding.UTF8.GetBytes(CleTripleDes)).Take(24).ToArray()
        End Using
        Algo.Mode = CipherMode.CBC
        Algo.Padding = PaddingMode.PKCS7
        Return Algo
    End Function

    ''' <summary>
    ''' Encrypts a text (UTF-8) with TripleDES; the random IV leads the result.
    ''' </summary>
    Public Function TripleDesEncrypt(ByVal Texte As String) As Byte()
        Using Algo As TripleDES = CreerTripleDes()
            Algo.GenerateIV()
            Using ms As New MemoryStream
                ms.Write(Algo.IV, 0, Algo.IV.Length)
                Using cs As New CryptoStream(ms, Algo.CreateEncryptor(), CryptoStreamMode.Write)
                    Dim Donnees As Byte() = Encoding.UTF8.GetBytes(Texte)
                    cs.Write(Donnees, 0, Donnees.Length)
                End Using
                Return ms.ToArray()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Gives back the text encrypted by TripleDesEncrypt. Damaged data throws a CryptographicException.
    ''' </summary>
    Public Function TripleDesDecrypt(ByVal Donnees As Byte()) As String
        Using Algo As TripleDES = CreerTripleDes()
            Dim IV(Algo.BlockSize \ 8 - 1) As Byte
            Array.Copy(Donnees, IV, IV.Length)
            Algo.IV = IV
            Using ms As New MemoryStream(Donnees, IV.Length, Donnees.Length - IV.Length)
                Using cs As New CryptoStream(ms, Algo.CreateDecryptor(), CryptoStreamMode.Read)
                    Using sr As New StreamReader(cs, Encoding.UTF8)
                        Return sr.ReadToEnd()
                    End Using
                End Using
            End Using
        End Using
    End Function

End Module
