''' <summary>
''' Holds the pain.002.001.03 namespace URI; its name is unique, so no qualifier is needed.
''' </summary>
Public Module Declarations_pain_002_001_03

    Public Const SchemaVersion_pain_002_001_03 As String = "urn:iso:std:iso:20022:tech:xsd:pain.002.001.03"

End Module
