''' <summary>
''' Connection and transfer settings of an FTP, FTPS, SFTP or SwiftNet operation, filled from the
''' server row (SERV_FTP or SERV_SWIFT) and the operation by Initialisation_Tableau_Operation.
''' Mode_connexion holds the MODE_CONNEXION text: FTP, FTPS, FTPS_EXPLICITTLS, FTPS_IMPLICITTLS or SFTP.
''' </summary>
Public Class CLS_Param_FTP
    Public HostAddress As String
    Public HostPort As Integer
    Public Userlogin As String
    Public Userpassword As String
    Public Mode_connexion As String
    Public RemoteFileName As String
    Public LocalFileName As String
    Public Sens As TSens
End Class
