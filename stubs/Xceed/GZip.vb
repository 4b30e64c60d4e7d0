' Stand-in for Xceed GZip (not served by any registry): only the members that GZipFile.vb calls.
' The gzip format, with the file's name in its header, is handed on to SharpZipLib.
Imports Xceed.FileSystem
Imports Xceed.Zip
Imports ICSharpCode.SharpZipLib.GZip

Namespace Xceed.GZip

    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    ''' <summary>A gzip file on disk, holding one file. Each change is written at once.</summary>
    Public Class GZipArchive
        Inherits AbstractFolder

        Private ReadOnly File As DiskFile

        Public Sub New(ByVal gzipFile As DiskFile)
            File = gzipFile
        End Sub

        Public ReadOnly Property Exists As Boolean
            Get
                Return File.Exists
            End Get
        End Property

        Public Sub BeginUpdate(ByVal events As ZipEvents, ByVal userData As Object)
        End Sub

        Public Sub EndUpdate(ByVal events As ZipEvents, ByVal userData As Object)
        End Sub

        ''' <summary>The one file of the archive, named as its header says, else as the archive less ".gz".</summary>
        Public Function GetFiles(ByVal events As ZipEvents, ByVal userData As Object, ByVal recursive As Boolean) As AbstractFile()
            If File.Size = 0 Then Return New AbstractFile() {}
            Using input As New GZipInputStream(File.OpenRead()), data As New IO.MemoryStream
                input.CopyTo(data)
                Dim name As String = input.GetFilename()
                If String.IsNullOrEmpty(name) Then name = IO.Path.GetFileNameWithoutExtension(File.Name)
                Return New AbstractFile() {New ArchivedFile(IO.Path.GetFileName(name), data.ToArray())}
            End Using
        End Function

        Friend Overrides Sub Receive(ByVal events As ZipEvents, ByVal file As AbstractFile, ByVal replaceExisting As Boolean)
            If Exists AndAlso Me.File.Size > 0 AndAlso Not replaceExisting Then Throw New IO.IOException("The archive " & Me.File.Name & " already holds a file.")
            Using output As New GZipOutputStream(IO.File.Create(Me.File.Path))
                output.FileName = file.Name
                CopyData(events, file, output, True)
            End Using
        End Sub

    End Class

End Namespace
