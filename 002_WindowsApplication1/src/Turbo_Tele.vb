' Lists connection protocols and transfer directions, each numbered from zero in declaration
' order.
Imports TurboLib
Imports Xceed.Ftp

Public Enum TMode_Connexion
    SFTP
    FTPS_EXPLICITTLS
    FTPS_IMPLICITTLS
    FTP
    SAL

End Enum

Public Enum TSens
    Upload
    Download
End Enum
