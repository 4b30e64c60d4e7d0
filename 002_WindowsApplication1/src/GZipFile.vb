' Wraps a single gzip archive on disk, named in the constructor, so callers can add files to it,
' extract its entries into a folder and list the entry names. The constructor sets the Xceed
' license keys and builds the one archive object that all later calls share, so it has to run
' first. Add and ExtractTo report failure by returning False and appending a line to logZIP.txt
' instead of throwing, while the listing lets exceptions through. One events object is passed to
' every library call and feeds the two progress handlers at the end.
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports Xceed.Compression
Imports Xceed.GZip
Imports DevExpress.XtraEditors

Public Class GZipFile

    Private FichierGZip As GZipArchive
    ''' <summary>
    ''' Passed to each library call so that progress events reach the handlers declared with
    ''' Handles.
    ''' </summary>
    Private WithEvents FichierZipEvents As New ZipEvents
    Private strItemTraitee As String
    Private ProgressBarZip As ProgressBar = Nothing
    Private RichTextBoxZip As RichTextBox = Nothing
    Public GZipFileName As String = Nothing

    Public Sub New(ByVal StrGZIPFilename As String)

        GZipFileName = StrGZIPFilename

        ' Keys are registered on every Xceed library before the DiskFile and GZipArchive below are
        ' built.
        Xceed.Zip.Licenser.LicenseKey = "XCEED-LICENSE-KEY-PLACEHOLDER"
        Xceed.FileSystem.Licenser.LicenseKey = "XCEED-LICENSE-KEY-PLACEHOLDER"
        Xceed.Compression.Licenser.LicenseKey = "XCEED-LICENSE-KEY-PLACEHOLDER"
        Xceed.GZip.Licenser.LicenseKey = "XCEED-LICENSE-KEY-PLACEHOLDER"
        Dim Fichier As New DiskFile(StrGZIPFilename)
        FichierGZip = New GZipArchive(Fichier)
    End Sub

    ''' <summary>
    ''' File.Exists rejects a missing source before the archive is touched; that case and any copy
    ''' exception are both logged and give False.
    ''' </summary>
    Public Function Add(ByVal FileName As String) As Boolean
        Dim StrMsg As String
        If System.IO.File.Exists(FileName) = False Then
            StrMsg = "Le fichier " & FileName & " est introuvable. L'opération est annulée."
            Ecrit_Log_ZIP(StrMsg)
            Return False
        End If
        Try
            Dim FileIn = New DiskFile(FileName)
            FileIn.CopyTo(FichierZipEvents, Nothing, FichierGZip, False)
            Return True
        Catch ex As Exception
            StrMsg = "Erreur pendant l'ajout du fichier" & FileName & ". Message d'erreur : " & ex.Message
            Ecrit_Log_ZIP(StrMsg)
            Return False
        End Try
    End Function

    Public Function ExtractTo(ByVal RepertoireExtraction As String) As Boolean
        If FichierGZip.Exists = False Then
            Dim StrMsg As String = "L'archive est introuvable. L'opération de décompression est annulée."
            Ecrit_Log_ZIP(StrMsg)
            Return False
        End If
        Try
            Dim ListeFichiersDansZIP() As AbstractFile
            ' True also collects entries inside sub-folders, giving one flat list to walk.
            ListeFichiersDansZIP = FichierGZip.GetFiles(FichierZipEvents, Nothing, True)

            Dim FichierDansZIP As AbstractFile
            Dim FolderOut As New DiskFolder(RepertoireExtraction)
            Dim FolderAppli As New DiskFolder(Application.StartupPath)

            For Each FichierDansZIP In ListeFichiersDansZIP
                Try
                    ' Each entry gets its own BeginUpdate/EndUpdate pair; Finally runs EndUpdate
                    ' even when the loop leaves through Return False or an exception.
                    FichierGZip.BeginUpdate(FichierZipEvents, Nothing)
                    ' A zero-size entry counts as bad received data: a message box appears and
                    ' extraction stops. With entries of 120, 0 and 80 bytes, the first is written,
                    ' the second ends the method with False, the third is never reached.
                    If FichierDansZIP.Size <> 0 Then
                        FichierDansZIP.CopyTo(FichierZipEvents, Nothing, FolderOut, True)
                    Else 'taille =0
                        XtraMessageBox.Show("Les bases receptionnées ne sont pas correctes. Veuillez contacter votre banque afin que les bases vous soient renvoyées.", "Télétransmission")
                        Return False
                    End If
                Finally
                    FichierGZip.EndUpdate(FichierZipEvents, Nothing)
                End Try
            Next
            ListeFichiersDansZIP = Nothing
            FolderOut = Nothing
            Return True
        Catch ex As Exception
            Dim StrMsg As String = "Problème lors de la décompression " & vbCrLf & vbCrLf & "Message d'erreur : " & ex.Message
            Ecrit_Log_ZIP(StrMsg)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Names come out in GetFiles order; an empty archive gives a zero-length array because the
    ''' upper bound is -1, and errors are not caught.
    ''' </summary>
    Public Function ListeFichierDansZIP() As String()
        Dim ListeFichiersDansZIP() As AbstractFile
        ListeFichiersDansZIP = FichierGZip.GetFiles(FichierZipEvents, Nothing, True)

        Dim FichierDansZIP As AbstractFile
        Dim i As Integer = 0
        Dim ListeFichiersRIB(ListeFichiersDansZIP.Length - 1) As String

        For Each FichierDansZIP In ListeFichiersDansZIP
            ListeFichiersRIB.SetValue(FichierDansZIP.Name, i)
            i += 1
        Next
        Return ListeFichiersRIB
    End Function

    ''' <summary>
    ''' Adds a timestamped line; On Error Resume Next means a missing log folder or locked file
    ''' silently drops the message.
    ''' </summary>
    Public Sub Ecrit_Log_ZIP(ByRef Msg As String)
        On Error Resume Next
        Dim intFile As Object
        intFile = FreeFile()
        FileOpen(intFile, Application.StartupPath & "\log\logZIP.txt", OpenMode.Append)
        PrintLine(intFile, Date.Now & " " & Msg)
        FileClose(intFile)
    End Sub

    ''' <summary>
    ''' Only acts when ProgressBarZip is set; Maximum is written before Value so Value stays in
    ''' range while Processed does not exceed Total.
    ''' </summary>
    Private Sub FichierZipEvents_BuildingZipByteProgression(ByVal sender As Object, ByVal e As Xceed.FileSystem.ByteProgressionEventArgs) Handles FichierZipEvents.BuildingZipByteProgression
        If Not ProgressBarZip Is Nothing Then
            ProgressBarZip.Maximum = e.AllFilesBytes.Total
            ProgressBarZip.Value = e.AllFilesBytes.Processed
            ProgressBarZip.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the name of the item the library is currently processing.
    ''' </summary>
    Private Sub FichierEvents_ItemProgression(ByVal sender As Object, ByVal e As Xceed.FileSystem.ItemProgressionEventArgs) Handles FichierZipEvents.ItemProgression
        strItemTraitee = e.CurrentItem.Name
    End Sub
End Class
