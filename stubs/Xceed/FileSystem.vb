' Stand-in for Xceed FileSystem (not served by any registry): disk files and folders, the files of
' an archive and the progression events, as ZipFile.vb and GZipFile.vb call them.
Imports Xceed.Zip

Namespace Xceed.FileSystem

    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    Public MustInherit Class AbstractFile

        Public MustOverride ReadOnly Property Name As String
        Public MustOverride ReadOnly Property Size As Long
        Friend MustOverride Function OpenRead() As IO.Stream

        ''' <summary>Copies this file into a disk folder or an archive.</summary>
        Public Sub CopyTo(ByVal events As ZipEvents, ByVal userData As Object, ByVal destination As AbstractFolder, ByVal replaceExisting As Boolean)
            ' In this stub userData is ignored and reaches no handler, whereas Xceed passes it on
            ' to the event handlers through their event arguments.
            destination.Receive(events, Me, replaceExisting)
        End Sub

    End Class

    Public MustInherit Class AbstractFolder

        Friend MustOverride Sub Receive(ByVal events As ZipEvents, ByVal file As AbstractFile, ByVal replaceExisting As Boolean)

        ''' <summary>Copies by blocks, raising ItemProgression once and, while an archive is built, BuildingZipByteProgression after each block.</summary>
        Friend Shared Sub CopyData(ByVal events As ZipEvents, ByVal file As AbstractFile, ByVal target As IO.Stream, ByVal building As Boolean)
            If events IsNot Nothing Then events.OnItemProgression(file)
            Using source = file.OpenRead()
                Dim block(32767) As Byte
                Dim total As Long = source.Length
                Dim processed As Long = 0
                Dim count As Integer = source.Read(block, 0, block.Length)
                While count > 0
                    target.Write(block, 0, count)
                    processed += count
                    If building AndAlso events IsNot Nothing Then events.OnBuildingZipByteProgression(total, processed)
                    count = source.Read(block, 0, block.Length)
                End While
            End Using
        End Sub

    End Class

    Public Class DiskFile
        Inherits AbstractFile

        Private ReadOnly FullName As String

        Public Sub New(ByVal fullName As String)
            Me.FullName = fullName
        End Sub

        Public Overrides ReadOnly Property Name As String
            Get
                Return IO.Path.GetFileName(FullName)
            End Get
        End Property

        Public Overrides ReadOnly Property Size As Long
            Get
                Return New IO.FileInfo(FullName).Length
            End Get
        End Property

        Friend ReadOnly Property Exists As Boolean
            Get
                Return IO.File.Exists(FullName)
            End Get
        End Property

        Friend ReadOnly Property Path As String
            Get
                Return FullName
            End Get
        End Property

        Friend Overrides Function OpenRead() As IO.Stream
            Return IO.File.OpenRead(FullName)
        End Function

    End Class

    Public Class DiskFolder
        Inherits AbstractFolder

        Private ReadOnly FullName As String

        Public Sub New(ByVal fullName As String)
            Me.FullName = fullName
        End Sub

        Friend Overrides Sub Receive(ByVal events As ZipEvents, ByVal file As AbstractFile, ByVal replaceExisting As Boolean)
            Dim target As String = IO.Path.Combine(FullName, file.Name)
            ' A name clash is reported here as a plain IOException, not as the exception type
            ' Xceed uses for an item that already exists.
            If IO.File.Exists(target) AndAlso Not replaceExisting Then Throw New IO.IOException("The file " & target & " already exists.")
            IO.Directory.CreateDirectory(FullName)
            Using output = IO.File.Create(target)
                CopyData(events, file, output, False)
            End Using
        End Sub

    End Class

    ''' <summary>A file held in an archive, read into memory when it is listed.</summary>
    Friend Class ArchivedFile
        Inherits AbstractFile

        Private ReadOnly EntryName As String
        Private ReadOnly Data() As Byte

        Friend Sub New(ByVal name As String, ByVal data() As Byte)
            EntryName = name
            Me.Data = data
        End Sub

        Public Overrides ReadOnly Property Name As String
            Get
                Return EntryName
            End Get
        End Property

        Public Overrides ReadOnly Property Size As Long
            Get
                Return Data.Length
            End Get
        End Property

        Friend Overrides Function OpenRead() As IO.Stream
            Return New IO.MemoryStream(Data, False)
        End Function

    End Class

    Public Class ByteProgression
        Public Property Total As Long
        Public Property Processed As Long
    End Class

    Public Class ByteProgressionEventArgs
        Inherits EventArgs
        Public ReadOnly Property AllFilesBytes As New ByteProgression
    End Class

    Public Class ItemProgressionEventArgs
        Inherits EventArgs

        Public ReadOnly Property CurrentItem As AbstractFile

        Friend Sub New(ByVal item As AbstractFile)
            CurrentItem = item
        End Sub
    End Class

End Namespace
