''' <summary>
''' Holds the H002 namespace URI; SchemaVersion is also defined elsewhere, so qualify it.
''' </summary>
Public Module DeclarationsH002

    Public Const SchemaVersion As String = "http://www.ebics.org/H002"

End Module
