Imports System.IO.Compression
Imports WindowsApplication1

Public Class CompressionTests

    <Fact>
    Public Sub CompressionGivesZlibThatAStandardInflaterReadsAndDecompressionReadsStandardZlib()
        ' The 200 repeats make the data compress well, and the é makes it hold multi-byte UTF-8.
        Dim data As Byte() = Text.Encoding.UTF8.GetBytes(String.Concat(Enumerable.Repeat("<OrderData>ordre EBICS é</OrderData>", 200)))
        Dim zlib As Byte() = Compress.Compression(data)

        ' RFC 1950: a header for deflate whose two bytes are a multiple of 31, the deflate data,
        ' then the Adler-32 of the data, high byte first.
        Assert.Equal(8, zlib(0) And &HF)
        ' Under RFC 1950 the check bits in the second byte make CMF×256+FLG divisible by 31.
        Assert.Equal(0, (zlib(0) * 256 + zlib(1)) Mod 31)
        ' Offset 2 skips the two header bytes and the length, less 6, also drops the four-byte
        ' Adler-32 trailer. What is left is raw deflate, which DeflateStream reads since it
        ' expects no zlib wrapper.
        Using inflater As New DeflateStream(New MemoryStream(zlib, 2, zlib.Length - 6), CompressionMode.Decompress), inflated As New MemoryStream
            inflater.CopyTo(inflated)
            Assert.Equal(data, inflated.ToArray())
        End Using
        ' Adler-32 is computed by hand: a starts at 1 and b at 0, both kept modulo 65521, the
        ' largest prime below 65536, and the checksum is b<<16 | a.
        Dim a As Long = 1, b As Long = 0
        For Each octet In data
            a = (a + octet) Mod 65521
            b = (b + a) Mod 65521
        Next
        ' The trailer is read big-endian from the last four bytes and must match the checksum
        ' computed above.
        Assert.Equal((b << 16) Or a, (CLng(zlib(zlib.Length - 4)) << 24) Or (CLng(zlib(zlib.Length - 3)) << 16) Or (CLng(zlib(zlib.Length - 2)) << 8) Or zlib(zlib.Length - 1))

        ' Made by a standard zlib deflater.
        Dim standard As Byte() = {&H78, &H9C, &HB3, &H49, &H4D, &HCA, &H4C, &H2E, &HE, &H4A, &H2D, &H2C, &H4D, &H2D, &H2E, &HB1, &HAB, &HCA, &HC9, &H4C, &H52, &H28, &H48, &H2C, &H52, &H28, &HCD, &H53, &HC8, &HCC, &H4B, &HCB, &H49, &H2C, &H49, &H2D, &H52, &H28, &H2E, &H49, &HCC, &H4B, &H49, &H2C, &H4A, &HB1, &HD1, &H47, &H51, &HB, &H0, &H87, &HB1, &H15, &HFF}
        ' Decompression must also read a stream made by another deflater, not only one made by
        ' Compression.
        Assert.Equal("<ebicsRequest>zlib par un inflater standard</ebicsRequest>", Text.Encoding.ASCII.GetString(Compress.Decompression(standard)))
    End Sub

    <Fact>
    Public Sub DecompressionBigFileKeepsAnExistingFileAndAnswers99999()
        ' GetTempFileName creates the file, so the destination already exists before the call.
        Dim destination As String = Path.GetTempFileName()
        File.WriteAllText(destination, "déjà là")
        ' The input is valid zlib made by Compression, so the 99999 answer comes from the existing
        ' destination and not from bad data. The file's text must be left untouched.
        Assert.Equal(99999, Compress.DecompressionBigFile(Compress.Compression(New Byte() {1, 2, 3}), destination))
        Assert.Equal("déjà là", File.ReadAllText(destination))
    End Sub

    <Fact>
    Public Sub FolderZippedByZipFileUnzipsWithAStandardReaderAndExtractToAddsTheExtension()
        Dim folder As String = NewFolder()
        File.WriteAllText(Path.Combine(folder, "RIB.txt"), "30004 00001 00012345678 12")
        ' The values i mod 251 use a prime period, so the 5000 bytes do not repeat on a 256-byte
        ' boundary.
        File.WriteAllBytes(Path.Combine(folder, "CDB2EUR"), Enumerable.Range(0, 5000).Select(Function(i) CByte(i Mod 251)).ToArray())
        ' The archive goes into a separate folder so that it is not among the files listed for
        ' zipping.
        Dim zipPath As String = Path.Combine(NewFolder(), "bases.zip")

        Dim zip As New WindowsApplication1.ZipFile(zipPath)
        For Each fichier In Directory.GetFiles(folder)
            Assert.True(zip.Add(fichier))
        Next

        Using archive As New ZipArchive(File.OpenRead(zipPath), ZipArchiveMode.Read)
            ' Each entry's FullName is used directly as the source file name, so both entries must
            ' sit at the archive root with no folder path.
            Assert.Equal(2, archive.Entries.Count)
            For Each entry In archive.Entries
                Using input = entry.Open(), content As New MemoryStream
                    input.CopyTo(content)
                    Assert.Equal(File.ReadAllBytes(Path.Combine(folder, entry.FullName)), content.ToArray())
                End Using
            Next
        End Using

        Dim extracted As String = NewFolder()
        ' The second argument is appended to every extracted name, turning RIB.txt into
        ' RIB.txt.ZIP.
        Assert.True(zip.ExtractTo(extracted, ".ZIP"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(folder, "CDB2EUR")), File.ReadAllBytes(Path.Combine(extracted, "CDB2EUR.ZIP")))
        ' With ordinal ordering "C" (0x43) sorts before "R" (0x52).
        Assert.Equal({"CDB2EUR.ZIP", "RIB.txt.ZIP"}, Directory.GetFiles(extracted).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray())
    End Sub

    <Fact>
    Public Sub GZipFileMadeByGZipFileReadsBack()
        Dim source As String = Path.Combine(NewFolder(), "releve.txt")
        File.WriteAllText(source, String.Concat(Enumerable.Repeat("0130004 relevé" & vbCrLf, 100)))
        Dim gzPath As String = Path.Combine(NewFolder(), "releve.txt.gz")

        Assert.True(New GZipFile(gzPath).Add(source))

        ' The archive is read back with .NET's own GZipStream, which does not depend on the
        ' program's reader.
        Using input As New GZipStream(File.OpenRead(gzPath), CompressionMode.Decompress), content As New MemoryStream
            input.CopyTo(content)
            Assert.Equal(File.ReadAllBytes(source), content.ToArray())
        End Using
        Dim extracted As String = NewFolder()
        ' A second GZipFile on the same path must give back the file under the name releve.txt,
        ' that is, the archive's name without its .gz.
        Assert.True(New GZipFile(gzPath).ExtractTo(extracted))
        Assert.Equal(File.ReadAllBytes(source), File.ReadAllBytes(Path.Combine(extracted, "releve.txt")))
    End Sub

    Private Shared Function NewFolder() As String
        ' The GUID gives each call a new, empty folder under the temp path.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
    End Function

End Class
