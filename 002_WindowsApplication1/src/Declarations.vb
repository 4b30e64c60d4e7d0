''' <summary>
''' Holds the H003 namespace URI; other modules also define SchemaVersion, so qualify it.
''' </summary>
Public Module Declarations

    Public Const SchemaVersion As String = "http://www.ebics.org/H003"

End Module
