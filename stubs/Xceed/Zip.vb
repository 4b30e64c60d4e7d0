' Stand-in for Xceed Zip (not served by any registry): only the members that ZipFile.vb and
' GZipFile.vb call. Zip archives are handed on to System.IO.Compression.
Imports Xceed.Compression
Imports Xceed.FileSystem

Namespace Xceed.Zip

    ''' <summary>
    ''' In this stub the key is only stored and never checked, whereas Xceed refuses to work until a
    ''' valid key is set.
    ''' </summary>
    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    Public Class ZipEvents

        Public Event BuildingZipByteProgression As EventHandler(Of ByteProgressionEventArgs)
        Public Event ItemProgression As EventHandler(Of ItemProgressionEventArgs)

        Friend Sub OnBuildingZipByteProgression(ByVal total As Long, ByVal processed As Long)
            Dim e As New ByteProgressionEventArgs
            e.AllFilesBytes.Total = total
            e.AllFilesBytes.Processed = processed
            RaiseEvent BuildingZipByteProgression(Me, e)
        End Sub

        Friend Sub OnItemProgression(ByVal item As AbstractFile)
            RaiseEvent ItemProgression(Me, New ItemProgressionEventArgs(item))
        End Sub

    End Class

    ''' <summary>
    ''' A zip file on disk. Each added file is written at once, so BeginUpdate and EndUpdate have
    ''' nothing to gather; spanning over several volumes is not done.
    ''' </summary>
    Public Class ZipArchive
        Inherits AbstractFolder

        Private ReadOnly File As DiskFile

        ''' <summary>
        ''' These two defaults are never read in this stub, since every entry is written with .NET's
        ''' Optimal level, whereas Xceed compresses newly added files with the method and level set
        ''' here.
        ''' </summary>
        Public Property DefaultCompressionLevel As CompressionLevel = CompressionLevel.Normal
        Public Property DefaultCompressionMethod As CompressionMethod = CompressionMethod.Deflated
        Public Property AllowSpanning As Boolean

        Public Sub New(ByVal zipFile As DiskFile)
            File = zipFile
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

        ''' <summary>The files of the archive; with recursive False, those of its root only.</summary>
        Public Function GetFiles(ByVal events As ZipEvents, ByVal userData As Object, ByVal recursive As Boolean) As AbstractFile()
            Dim files As New List(Of AbstractFile)
            Using zip = System.IO.Compression.ZipFile.OpenRead(File.Path)
                For Each entry In zip.Entries
                    If entry.Name <> "" AndAlso (recursive OrElse entry.Name = entry.FullName) Then
                        Using data As New IO.MemoryStream, input = entry.Open()
                            input.CopyTo(data)
                            files.Add(New ArchivedFile(entry.Name, data.ToArray()))
                        End Using
                    End If
                Next
            End Using
            Return files.ToArray()
        End Function

        Friend Overrides Sub Receive(ByVal events As ZipEvents, ByVal file As AbstractFile, ByVal replaceExisting As Boolean)
            Dim mode = If(Exists AndAlso Me.File.Size > 0, IO.Compression.ZipArchiveMode.Update, IO.Compression.ZipArchiveMode.Create)
            Using output As New IO.FileStream(Me.File.Path, IO.FileMode.OpenOrCreate), zip As New System.IO.Compression.ZipArchive(output, mode)
                Dim entry = If(mode = IO.Compression.ZipArchiveMode.Update, zip.GetEntry(file.Name), Nothing)
                If entry IsNot Nothing Then
                    If Not replaceExisting Then Throw New IO.IOException("The archive already holds " & file.Name & ".")
                    entry.Delete()
                End If
                Using target = zip.CreateEntry(file.Name, System.IO.Compression.CompressionLevel.Optimal).Open()
                    CopyData(events, file, target, True)
                End Using
            End Using
        End Sub

    End Class

End Namespace
