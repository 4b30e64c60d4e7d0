' Declares shared state that the communication code reads and writes, and imports two Windows
' shell32 functions for finding and launching the program associated with a file.
Imports System.Net.Sockets
Imports WindowsApplication1.TechniqueHelios

Partial Public Module Communication


#Region " Déclarations "

    'Alias de ShellExecute sous VB6 (Obsolete ?)
    Declare Function FindExecutable Lib "shell32.dll" Alias "FindExecutableA" (ByVal lpFile As String, ByVal lpDirectory As String, ByVal lpResult As String) As Integer
    ''' <summary>
    ''' Uses the ANSI entry point, so string arguments are passed as ANSI text.
    ''' </summary>
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Public GPathLogCommunication As String
    Public GDirectoryLogTechnique As String

    ''' <summary>
    ''' Module-level, so the count persists across calls until reset.
    ''' </summary>
    Public Nb_essais_effectues As Integer = 0  ' retrieves nb already attempted

    Public Interruption_Utilisateur As Boolean = False

    Public GMode_Communication_ETEBAC3 As String

    Public gblnApercuFichierOnly As Boolean = False
    Public gStrDescriptionFichier As String = ""

    Private GDetailAction As String = ""

    ''' <summary>
    ''' Declared without bounds, so it is Nothing until assigned or ReDim'd.
    ''' </summary>
    Public GTableau_Operations() As TOperation


#End Region


End Module
