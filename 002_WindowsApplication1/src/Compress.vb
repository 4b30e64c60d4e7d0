' Compresses data with zlib Deflate and decompresses it again through the Xceed
' ZLibCompressedStream, working on byte arrays or files. The Compression overloads push a file or
' a byte array through a compressing stream that writes into a MemoryStream, close that stream,
' and return the buffer's bytes. Decompression and both DecompressionBigFile overloads wrap the
' compressed source in a ZLibCompressedStream and copy it out in fixed blocks, either into memory
' or into a new file. Every method sets the Xceed license key or keys before it creates any
' stream. DecompressionBigFile reports 0 on success, or logs the exception and returns 99999.
Imports System.IO
Imports Xceed.Compression
Imports Xceed.Compression.Formats
Public Module Compress

    Public Function Compression(ByVal FichierACompresser As String) As Byte()

        ' The license key is assigned on every call, ahead of building the compressing stream.
        Xceed.Compression.Formats.Licenser.LicenseKey = "YOUR-XCEED-FORMATS-LICENSE-KEY"
        Dim objFICHIERSORTIE As FileStream = New FileStream(FichierACompresser, FileMode.Open, FileAccess.Read)
        Dim ms As MemoryStream = New MemoryStream
        Dim typecompression As New CompressionMethod
        typecompression = CompressionMethod.Deflated
        ' Compressed output collects in ms, which is only read back after the compressing stream
        ' has been closed.
        Dim compressedStream As ZLibCompressedStream = New ZLibCompressedStream(ms, typecompression, CompressionLevel.Normal)
        'Ecriture dans un MEMORY STREAM du FICHIER à compresser
        Dim block(32768) As Byte
        Dim readCount As Integer = 0
        Do
            ' Read can return fewer bytes than the buffer holds, so only readCount bytes are
            ' written; a return of 0 marks end of file and ends the loop.
            readCount = objFICHIERSORTIE.Read(block, 0, block.Length)
            If readCount > 0 Then
                compressedStream.Write(block, 0, readCount)
            End If
        Loop While readCount <> 0

        objFICHIERSORTIE.Close()
        'Fermeture du flux et enregistrement du fichier compressé
        compressedStream.Close()

        Return ms.ToArray
    End Function

    ''' <summary>
    ''' This overload is for data already in memory; an empty array writes nothing, and the result
    ''' holds only what the stream emits on close.
    ''' </summary>
    Public Function Compression(ByVal bytesToCompress() As Byte) As Byte()

        Xceed.Compression.Formats.Licenser.LicenseKey = "YOUR-XCEED-FORMATS-LICENSE-KEY"
        Dim ms As MemoryStream = New MemoryStream()
        Dim typecompression As New CompressionMethod
        typecompression = CompressionMethod.Deflated
        Dim compressedStream As ZLibCompressedStream = New ZLibCompressedStream(ms, typecompression, CompressionLevel.Normal)
        ' Ecriture dans un MEMORY STREAM du FICHIER à compresser
        compressedStream.Write(bytesToCompress, 0, bytesToCompress.Length)
        'Fermeture du flux et enregistrement du fichier compressé
        compressedStream.Close()

        Return ms.ToArray
    End Function

    Public Function Decompression(ByVal byteToDecompress() As Byte) As Byte()
        ' Decompression also needs the core compression license, unlike the Compression overloads.
        Xceed.Compression.Formats.Licenser.LicenseKey = "YOUR-XCEED-FORMATS-LICENSE-KEY"
        Xceed.Compression.Licenser.LicenseKey = "YOUR-XCEED-COMPRESSION-LICENSE-KEY"
        Dim objFICHIERENTREE As MemoryStream = New MemoryStream(byteToDecompress)
        Dim ms As MemoryStream = New MemoryStream
        ' Built with only a source stream, the ZLibCompressedStream reads and inflates the
        ' compressed bytes instead of writing.
        Dim compressedStream As ZLibCompressedStream = New ZLibCompressedStream(objFICHIERENTREE)

        Dim block(32768) As Byte
        Dim readCount As Integer = 0

        ' The first block is read before the loop so that an empty stream, returning 0 at once,
        ' yields an empty array.
        readCount = compressedStream.Read(block, 0, block.Length)
        While readCount > 0
            ms.Write(block, 0, readCount)
            readCount = compressedStream.Read(block, 0, block.Length)
        End While

        compressedStream.Close()

        Return ms.ToArray

    End Function

    Public Function DecompressionBigFile(ByVal byteToDecompress() As Byte, ByVal destinationFile As String) As Integer
        Dim compressedStream As ZLibCompressedStream
        Dim fs As FileStream = Nothing
        Try
            Xceed.Compression.Formats.Licenser.LicenseKey = "YOUR-XCEED-FORMATS-LICENSE-KEY"
            Xceed.Compression.Licenser.LicenseKey = "YOUR-XCEED-COMPRESSION-LICENSE-KEY"

            Dim ms As New MemoryStream(byteToDecompress)
            ' FileMode.CreateNew throws if the destination already exists; that error is caught
            ' below, logged and reported as 99999.
            fs = New FileStream(destinationFile, FileMode.CreateNew, FileAccess.ReadWrite)
            compressedStream = New ZLibCompressedStream(ms)
            Dim block(32768) As Byte
            Dim readCount As Integer = 0

            readCount = compressedStream.Read(block, 0, block.Length)
            While readCount > 0
                fs.Write(block, 0, readCount)
                readCount = compressedStream.Read(block, 0, block.Length)
            End While
            compressedStream.Close()
            Return 0
        Catch ex As Exception

            ' Any failure, including corrupt compressed data, lands here instead of propagating to
            ' the caller.
            Dim message = "Problème lors de la décompression de gros fichier : " & ex.Message
            Ecrit_Log(message)
            Return 99999
        Finally
            ' The Finally block runs on both the success and failure paths; fs is still Nothing if
            ' the failure came before the file was opened.
            If (Not fs Is Nothing) Then
                fs.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same as the byte-array overload, except the compressed data is streamed from the file at
    ''' PathBuffer instead of being held in memory.
    ''' </summary>
    Public Function DecompressionBigFile(ByVal PathBuffer As String, ByVal destinationFile As String) As Integer
        Dim compressedStream As ZLibCompressedStream
        Dim fs As FileStream = Nothing
        Dim ms As FileStream = Nothing
        Try
            Xceed.Compression.Formats.Licenser.LicenseKey = "YOUR-XCEED-FORMATS-LICENSE-KEY"
            Xceed.Compression.Licenser.LicenseKey = "YOUR-XCEED-COMPRESSION-LICENSE-KEY"

            ' The FileStream(path, mode) constructor opens with read-write access, so the source
            ' file must be writable as well as present.
            ms = New FileStream(PathBuffer, FileMode.Open)
            fs = New FileStream(destinationFile, FileMode.CreateNew, FileAccess.ReadWrite)
            compressedStream = New ZLibCompressedStream(ms)
            Dim block(32768) As Byte
            Dim readCount As Integer = 0

            readCount = compressedStream.Read(block, 0, block.Length)
            While readCount > 0
                fs.Write(block, 0, readCount)
                readCount = compressedStream.Read(block, 0, block.Length)
            End While
            compressedStream.Close()
            Return 0
        Catch ex As Exception

            Dim message = "Problème lors de la décompression de gros fichier : " & ex.Message
            Ecrit_Log(message)
            Return 99999
        Finally
            If (Not fs Is Nothing) Then
                fs.Close()
            End If
            ' The source file is closed here too, since an exception can skip
            ' compressedStream.Close.
            If (Not ms Is Nothing) Then
                ms.Close()
            End If
        End Try
    End Function
End Module
