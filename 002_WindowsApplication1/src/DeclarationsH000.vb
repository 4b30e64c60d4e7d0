''' <summary>
''' Holds the H000 namespace URI; SchemaVersion is also defined elsewhere, so qualify it.
''' </summary>
Public Module DeclarationsH000
    
    Public Const SchemaVersion As String = "http://www.ebics.org/H000"
    
End Module
