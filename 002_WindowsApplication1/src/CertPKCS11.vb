''' <summary>
''' Holds the details of one certificate read through a PKCS#11 module: serial number, names,
''' expiry, key usages, remaining attempts, module path and slot info. Equality and hashing both
''' depend only on RawData, so two instances with the same raw data count as the same certificate.
''' ToString builds the label shown for the certificate.
''' </summary>
Public Class CertPKCS11
    Public Property RawData As String
    Public Property NumeroSerie As String
    Public Property CommonName As String
    Public Property IssuerName As String
    Public Property ExpirationDate As Date
    Public Property KeyUsages As List(Of System.Security.Cryptography.X509Certificates.X509KeyUsageFlags)
    Public Property NbTentativesRestantes As Integer
    Public Property CheminDLL As String
    Public Property SlotInfo As Net.Pkcs11Interop.HighLevelAPI.ISlotInfo
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing Then
            Return False
        End If

        Try
            Dim cert As CertPKCS11 = TryCast(obj, CertPKCS11)
            ' A non-CertPKCS11 argument makes TryCast return Nothing, so reading cert.RawData
            ' throws; a Nothing RawData on this side throws too. The Catch turns either case into
            ' False.
            If Me.RawData.Equals(cert.RawData) Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function
    Public Overrides Function ToString() As String
        ' The expiry is written day/month/year, in the form "CN : Issuer, numéro de série : 123
        ' expire le dd/MM/yyyy".
        Return CommonName & " : " & IssuerName & ", numéro de série : " & NumeroSerie & " expire le " & ExpirationDate.ToString("dd/MM/yyyy")
    End Function
    Public Overrides Function GetHashCode() As Integer
        ' Hashing RawData matches Equals, and a Nothing RawData hashes to 0 instead of throwing.
        Return If(RawData Is Nothing, 0, RawData.GetHashCode())
    End Function
End Class
