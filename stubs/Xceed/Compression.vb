' Stand-in for Xceed Compression (not served by any registry): only the members that Compress.vb,
' ZipFile.vb and GZipFile.vb call. The zlib format (RFC 1950) is handed on to SharpZipLib.
Imports ICSharpCode.SharpZipLib.Zip.Compression
Imports ICSharpCode.SharpZipLib.Zip.Compression.Streams

Namespace Xceed.Compression

    Public Enum CompressionMethod
        Deflated = 8
    End Enum

    Public Enum CompressionLevel
        Normal = 6
    End Enum

    ''' <summary>The key is kept; the stand-in checks none.</summary>
    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

End Namespace

Namespace Xceed.Compression.Formats

    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    ''' <summary>
    ''' zlib stream over an inner stream: Write deflates into it (2-byte header, deflate data,
    ''' Adler-32 trailer written by Close), Read inflates from it. Close closes the inner stream.
    ''' </summary>
    Public Class ZLibCompressedStream

        Private ReadOnly Inner As IO.Stream
        Private ReadOnly Level As Integer
        Private Deflating As DeflaterOutputStream
        Private Inflating As InflaterInputStream

        Public Sub New(ByVal inner As IO.Stream)
            Me.New(inner, CompressionMethod.Deflated, CompressionLevel.Normal)
        End Sub

        Public Sub New(ByVal inner As IO.Stream, ByVal method As CompressionMethod, ByVal level As CompressionLevel)
            Me.Inner = inner
            Me.Level = level
        End Sub

        Public Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
            If Deflating Is Nothing Then Deflating = New DeflaterOutputStream(Inner, New Deflater(Level, False))
            Deflating.Write(buffer, offset, count)
        End Sub

        Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            If Inflating Is Nothing Then Inflating = New InflaterInputStream(Inner, New Inflater(False))
            Return Inflating.Read(buffer, offset, count)
        End Function

        Public Sub Close()
            ' A stream that read nothing is a compressor: with no byte written, it still gives a zlib stream, that of no data.
            If Inflating Is Nothing Then Write(New Byte() {}, 0, 0)
            If Deflating IsNot Nothing Then
                Deflating.Close()
            Else
                Inflating.Close()
            End If
        End Sub

    End Class

End Namespace
