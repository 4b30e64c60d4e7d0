''' <summary>
''' A value type, copied on assignment; any field left unset stays Nothing.
''' </summary>
Public Structure SshConnectionInfo
    Public Host As String
    Public User As String
    Public Pass As String
    Public IdentityFile As String
End Structure
