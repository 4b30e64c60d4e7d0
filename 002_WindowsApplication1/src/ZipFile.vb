' Wraps one ZIP archive on disk for adding files, extracting entries into a folder and listing
' entry names, with an optional step that renames extracted files. The constructor registers the
' Xceed license keys, builds the archive object every method shares and sets Deflated compression
' at Normal level for files added later. Add and ExtractTo log failures to logZIP.txt and return
' False, whereas listing errors propagate. Library progress flows through one events object into
' the two handlers at the end.
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports Xceed.Compression
Imports DevExpress.XtraEditors

''' <summary>
''' Classe permettant de manipuler les datas dans l'archive.
''' </summary>
Public Class ZipFile

    ''' <summary>
    ''' Built once in the constructor; every public method works on this same instance.
    ''' </summary>
    Private FichierZip As ZipArchive ' Fichier ZIP manipulé
    Private WithEvents FichierZipEvents As New ZipEvents
    Private strItemTraitee As String ' Nom du fichier en cours de traitement.
    Private ProgressBarZip As ProgressBar = Nothing ' Barre de progression dans l'interface.
    Private RichTextBoxZip As RichTextBox = Nothing
    Public ZipFileName As String = Nothing

    Public Sub New(ByVal StrZIPFilename As String)

        ZipFileName = StrZIPFilename

        Xceed.Zip.Licenser.LicenseKey = "XCEED-LICENSE-KEY-PLACEHOLDER"
        Xceed.FileSystem.Licenser.LicenseKey = "XCEED-LICENSE-KEY-PLACEHOLDER"
        Xceed.Compression.Licenser.LicenseKey = "XCEED-LICENSE-KEY-PLACEHOLDER"

        Dim Fichier As New DiskFile(StrZIPFilename)

        FichierZip = New ZipArchive(Fichier)

        ' These defaults apply to files that Add writes afterwards; AllowSpanning turns on the
        ' library's support for archives split across several volumes.
        FichierZip.DefaultCompressionLevel = CompressionLevel.Normal
        FichierZip.DefaultCompressionMethod = CompressionMethod.Deflated
        FichierZip.AllowSpanning = True
    End Sub

    ''' <summary>
    ''' Ajoute des fichiers à l'archive.
    ''' </summary>
    ''' <param name="FileName">Nom du fichier à ajouter.</param>
    Public Function Add(ByVal FileName As String) As Boolean
        ' File.Exists rejects a missing source before the archive is written; copy errors are
        ' caught, logged with the exception message and returned as False.
        Dim StrMsg As String
        If System.IO.File.Exists(FileName) = False Then
            StrMsg = "Le fichier " & FileName & " est introuvable. L'opération est annulée."
            Ecrit_Log_ZIP(StrMsg)
            Return False
        End If
        Try
            Dim FileIn = New DiskFile(FileName)
            ' False is passed as the replace flag here, whereas extraction passes True to
            ' overwrite files already in the folder.
            FileIn.CopyTo(FichierZipEvents, Nothing, FichierZip, False)
            Return True
        Catch ex As Exception
            StrMsg = "Erreur pendant l'ajout du fichier" & FileName & ". Message d'erreur : " & ex.Message
            Ecrit_Log_ZIP(StrMsg)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Décompresse les fichiers dans le répertoire de destination.
    ''' </summary>
    ''' <param name="RepertoireExtraction">Emplacement de décompression.</param>
    ''' <param name="Extension">Extension du fichier</param>
    Public Function ExtractTo(ByVal RepertoireExtraction As String, Optional ByVal Extension As String = "") As Boolean

        ' Returns True only when every entry has been copied and, if Extension is given, renamed.
        If FichierZip.Exists = False Then
            Dim StrMsg As String = "L'archive est introuvable. L'opération de décompression est annulée."
            Ecrit_Log_ZIP(StrMsg)
            Return False
        End If

        Try
            Dim ListeFichiersDansZIP() As AbstractFile
            ' True includes entries in sub-folders, producing one flat list.
            ListeFichiersDansZIP = FichierZip.GetFiles(FichierZipEvents, Nothing, True)

            Dim FichierDansZIP As AbstractFile

            Dim FolderOut As New DiskFolder(RepertoireExtraction)
            Dim FolderAppli As New DiskFolder(Application.StartupPath)

            For Each FichierDansZIP In ListeFichiersDansZIP
                Try
                    ' Each entry is wrapped in its own BeginUpdate/EndUpdate; Finally guarantees
                    ' EndUpdate even on Return False or an exception.
                    FichierZip.BeginUpdate(FichierZipEvents, Nothing)

                    ' Zero-size entries are treated as bad received data: a message box appears
                    ' and the method stops, leaving earlier entries already written. Sizes 120, 0,
                    ' 80 give one extracted file and False.
                    If FichierDansZIP.Size <> 0 Then
                        FichierDansZIP.CopyTo(FichierZipEvents, Nothing, FolderOut, True)

                        If Extension <> "" Then            'cas du CDB2EUR qui n'a pas d'extension .ZIP
                            ' Appends Extension to the extracted file: entry BASE with Extension
                            ' .DAT turns folder\BASE into folder\BASE.DAT. An older BASE.DAT is
                            ' deleted first because File.Move throws when the destination exists;
                            ' any failure here reaches the outer Catch and returns False.
                            Dim StrChemin As String = RepertoireExtraction & "\" & FichierDansZIP.Name
                            If System.IO.File.Exists(StrChemin & Extension) Then System.IO.File.Delete(StrChemin & Extension)
                            System.IO.File.Move(StrChemin, StrChemin & Extension)
                        End If
                    Else 'taille =0
                        XtraMessageBox.Show("Les bases receptionnées ne sont pas correctes. Veuillez contacter votre banque afin que les bases vous soient renvoyées.", "Télétransmission")
                        Return False
                    End If
                Finally
                    FichierZip.EndUpdate(FichierZipEvents, Nothing)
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
    ''' Donne la liste des fichiers présents dans le ZIP
    ''' </summary>
    Public Function ListeFichierDansZIP() As String()

        ' Returns names in GetFiles order; an empty archive yields a zero-length array since the
        ' bound is -1, and exceptions are not caught.
        Dim ListeFichiersDansZIP() As AbstractFile
        ListeFichiersDansZIP = FichierZip.GetFiles(FichierZipEvents, Nothing, True)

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
    ''' Appends a timestamped line; with On Error Resume Next a missing log folder or locked file
    ''' silently loses it.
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
    ''' Runs only if ProgressBarZip has been set; Maximum is written before Value so Value stays in
    ''' range while Processed is at most Total.
    ''' </summary>
    Private Sub FichierZipEvents_BuildingZipByteProgression(ByVal sender As Object, ByVal e As Xceed.FileSystem.ByteProgressionEventArgs) Handles FichierZipEvents.BuildingZipByteProgression
        If Not ProgressBarZip Is Nothing Then
            ProgressBarZip.Maximum = e.AllFilesBytes.Total
            ProgressBarZip.Value = e.AllFilesBytes.Processed
            ProgressBarZip.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the name of the entry currently being processed.
    ''' </summary>
    Private Sub FichierEvents_ItemProgression(ByVal sender As Object, ByVal e As Xceed.FileSystem.ItemProgressionEventArgs) Handles FichierZipEvents.ItemProgression
        strItemTraitee = e.CurrentItem.Name
    End Sub

End Class
