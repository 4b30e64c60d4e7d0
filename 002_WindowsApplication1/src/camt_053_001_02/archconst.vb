' Gives each of three namespaces a Declarations module holding a SchemaVersion constant with that
' schema's XML namespace URI. Module members are promoted to their namespace, so code in each
' namespace can write SchemaVersion unqualified.
Option Strict Off
Option Explicit On

Namespace camt_053_001_02
    Public Module Declarations
        Public Const SchemaVersion As String = "urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"
    End Module
End Namespace

Namespace camt_054_001_02
    Public Module Declarations
        Public Const SchemaVersion As String = "urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"
    End Module
End Namespace

Namespace xmldsig
    Public Module Declarations
        Public Const SchemaVersion As String = "http://www.w3.org/2000/09/xmldsig#"
    End Module
End Namespace
