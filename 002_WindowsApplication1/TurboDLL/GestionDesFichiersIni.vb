Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

Namespace Global.TurboDLL

    ''' <summary>
    ''' Fichiers INI de la suite, lus et écrits comme Windows le fait : sections et clés sans
    ''' distinction de casse, texte en code page 1252.
    ''' </summary>
    Public Module GestionDesFichiersIni

        ''' <summary>Chemin du BPEuro.ini quand il n'est pas à côté du programme.</summary>
        Public gstrPathBPEuroIni As String = ""

        ''' <summary>
        ''' A new GestionFichierIni is built on every call, so a change to gstrPathBPEuroIni applies
        ''' from the next read or write. When that path is empty, the file is BPEuro.ini in the
        ''' program's startup folder.
        ''' </summary>
        Friend Function BPEuroIni() As GestionFichierIni
            If Not String.IsNullOrEmpty(gstrPathBPEuroIni) Then Return New GestionFichierIni(gstrPathBPEuroIni)
            Return New GestionFichierIni(Path.Combine(Application.StartupPath, "BPEuro.ini"))
        End Function

        ''' <summary>
        ''' Chemin écrit avec "\" rendu au système, et nom de fichier ou de dossier retrouvé sans
        ''' distinction de casse quand il n'existe pas tel quel.
        ''' </summary>
        Public Function CheminReel(ByVal strChemin As String) As String
            ' On a system whose separator is already "\" the path is returned unchanged, as is a
            ' null or empty one. The rest only runs where the separator is "/".
            If String.IsNullOrEmpty(strChemin) OrElse Path.DirectorySeparatorChar = "\"c Then Return strChemin
            strChemin = strChemin.Replace("\"c, Path.DirectorySeparatorChar)
            ' The replacement loops because a single pass turns "///" into "//". For example
            ' "log\\a.txt" becomes "log//a.txt" after the previous line and then "log/a.txt".
            While strChemin.Contains("//")
                strChemin = strChemin.Replace("//", "/")
            End While
            ' A path that exists as written is returned at once. This is also where the recursion
            ' stops, at the first ancestor that exists.
            If File.Exists(strChemin) OrElse Directory.Exists(strChemin) Then Return strChemin
            ' The trailing "/" is trimmed so that "a/b/" gives the parent "a" and the name "b"
            ' rather than an empty name.
            Dim strDossier As String = Path.GetDirectoryName(strChemin.TrimEnd("/"c))
            ' A bare name or a root has no parent to search in, so it is returned as it is.
            If String.IsNullOrEmpty(strDossier) Then Return strChemin
            ' The parent is resolved first, recursively, so every level of the path gets the
            ' casing found on disk, from the top down.
            strDossier = CheminReel(strDossier)
            Dim strNom As String = Path.GetFileName(strChemin.TrimEnd("/"c))
            If Directory.Exists(strDossier) Then
                ' The first entry whose name matches while ignoring case wins. For example, a
                ' request for "config.XML" in a folder that holds "Config.xml" returns the full
                ' path of "Config.xml".
                For Each strEntree As String In Directory.GetFileSystemEntries(strDossier)
                    If String.Equals(Path.GetFileName(strEntree), strNom, StringComparison.OrdinalIgnoreCase) Then Return strEntree
                Next
            End If
            ' When nothing matches, the resolved folder is joined to the requested name. A file
            ' that is about to be created therefore keeps its own name inside the folder's real
            ' casing.
            Return Path.Combine(strDossier, strNom)
        End Function

        ''' <summary>
        ''' The class holds only a path, and each read or write loads the whole file again. Nothing
        ''' is cached, so changes made by other programs are seen on the next call.
        ''' </summary>
        Public Class GestionFichierIni

            Private ReadOnly strCheminFichier As String

            Public Sub New(ByVal strFichier As String)
                strCheminFichier = strFichier
            End Sub

            ''' <summary>
            ''' Reading and writing use this same encoding, so bytes survive a round trip. If the
            ''' runtime cannot supply code page 1252, GetEncoding throws and Latin-1 (28591) is used
            ''' instead.
            ''' </summary>
            Private Shared ReadOnly Property Encodage As Encoding
                Get
                    Try
                        Return Encoding.GetEncoding(1252)
                    Catch
                        Return Encoding.GetEncoding(28591)
                    End Try
                End Get
            End Property

            Private Function LireLignes() As List(Of String)
                ' The path is resolved at every call. A missing file reads as no lines, so LireINI
                ' returns its default and EcrireINI creates the file.
                Dim strFichier As String = CheminReel(strCheminFichier)
                If Not File.Exists(strFichier) Then Return New List(Of String)
                Return File.ReadAllLines(strFichier, Encodage).ToList()
            End Function

            ''' <summary>
            ''' The name is the trimmed text between "[" and the first "]". For example "  [ Base ]
            ''' ; x" gives "Base" and "[]" gives "". strNom is only assigned when the result is
            ''' True.
            ''' </summary>
            Private Shared Function EstSection(ByVal strLigne As String, ByRef strNom As String) As Boolean
                Dim strTexte As String = strLigne.Trim()
                If strTexte.StartsWith("[") AndAlso strTexte.Contains("]") Then
                    strNom = strTexte.Substring(1, strTexte.IndexOf("]"c) - 1).Trim()
                    Return True
                End If
                Return False
            End Function

            ''' <summary>Valeur de la clé, ou objDefaut quand la section ou la clé manque.</summary>
            Public Function LireINI(ByVal strSection As String, ByVal strCle As String, ByVal objDefaut As Object) As String
                Dim strDefaut As String = If(objDefaut Is Nothing, "", objDefaut.ToString())
                Try
                    ' Lines above the first header have a Nothing section, so they only match when
                    ' strSection is itself Nothing. Every header resets the current section, so a
                    ' section name that appears again further down is searched again.
                    Dim strSectionCourante As String = Nothing
                    For Each strLigne As String In LireLignes()
                        Dim strNom As String = Nothing
                        If EstSection(strLigne, strNom) Then
                            strSectionCourante = strNom
                        ElseIf String.Equals(strSectionCourante, strSection, StringComparison.OrdinalIgnoreCase) Then
                            Dim intEgal As Integer = strLigne.IndexOf("="c)
                            ' intEgal > 0 rejects lines that have no "=" or that start with it.
                            ' Lines whose first non-blank character is ";" are comments. The first
                            ' matching key in file order wins.
                            If intEgal > 0 AndAlso Not strLigne.TrimStart().StartsWith(";") AndAlso
                               String.Equals(strLigne.Substring(0, intEgal).Trim(), strCle, StringComparison.OrdinalIgnoreCase) Then
                                Dim strValeur As String = strLigne.Substring(intEgal + 1).Trim()
                                ' One pair of surrounding quotes is removed: `Chemin = "C:\x"`
                                ' gives C:\x. A lone `"` is kept, since its length is 1.
                                If strValeur.Length >= 2 AndAlso strValeur.StartsWith("""") AndAlso strValeur.EndsWith("""") Then strValeur = strValeur.Substring(1, strValeur.Length - 2)
                                Return strValeur
                            End If
                        End If
                    Next
                Catch
                End Try
                ' An exception while reading, such as a locked file, also ends here, so the caller
                ' gets the default.
                Return strDefaut
            End Function

            ''' <summary>Écrit la clé, en créant la section ou le fichier s'il le faut.</summary>
            Public Sub EcrireINI(ByVal strSection As String, ByVal strCle As String, ByVal objValeur As Object)
                Dim strValeur As String = If(objValeur Is Nothing, "", objValeur.ToString())
                Dim lstLignes As List(Of String) = LireLignes()
                Dim strSectionCourante As String = Nothing
                ' intFinSection records the outcome. -1 means the section was not found. A value
                ' of 0 or more is the index where a new key line goes. -2 means the key was
                ' replaced in place.
                Dim intFinSection As Integer = -1
                For i As Integer = 0 To lstLignes.Count - 1
                    Dim strNom As String = Nothing
                    If EstSection(lstLignes(i), strNom) Then
                        strSectionCourante = strNom
                        ' With a repeated section, a key found in any occurrence is updated there.
                        ' Otherwise each later header moves the insertion point, so a new key goes
                        ' into the last occurrence.
                        If String.Equals(strNom, strSection, StringComparison.OrdinalIgnoreCase) Then intFinSection = i + 1
                    ElseIf String.Equals(strSectionCourante, strSection, StringComparison.OrdinalIgnoreCase) Then
                        Dim intEgal As Integer = lstLignes(i).IndexOf("="c)
                        If intEgal > 0 AndAlso String.Equals(lstLignes(i).Substring(0, intEgal).Trim(), strCle, StringComparison.OrdinalIgnoreCase) Then
                            ' The text left of "=" is kept as written, with its spacing and
                            ' casing, and the value is written without quotes. For example "Port =
                            ' 80" set to 81 becomes "Port =81".
                            lstLignes(i) = lstLignes(i).Substring(0, intEgal) & "=" & strValeur
                            intFinSection = -2
                            Exit For
                        End If
                        ' Blank lines do not move the insertion point, so a new key lands after
                        ' the section's last non-blank line and not after the blank lines that
                        ' separate it from the next header.
                        If lstLignes(i).Trim() <> "" Then intFinSection = i + 1
                    End If
                Next
                ' An unknown section is appended at the end of the file as "[Section]" followed by
                ' "Cle=Valeur".
                If intFinSection = -1 Then
                    lstLignes.Add("[" & strSection & "]")
                    lstLignes.Add(strCle & "=" & strValeur)
                ElseIf intFinSection >= 0 Then
                    lstLignes.Insert(intFinSection, strCle & "=" & strValeur)
                End If
                ' The whole file is rewritten with the system line ending. Unlike LireINI, this
                ' method lets exceptions reach the caller, for example when the folder does not
                ' exist.
                File.WriteAllLines(CheminReel(strCheminFichier), lstLignes, Encodage)
            End Sub
        End Class

    End Module

    Public Module GestionDesFichiers

        ''' <summary>Empreinte du fichier en Base64 (SHA-1, ou l'algorithme nommé).</summary>
        Public Function CalculHashSHA1Fichier(ByVal strCheminFichier As String, ByVal strAlgorithme As String) As String
            ' A null or empty algorithm name means "SHA1". A SHA-1 digest is 20 bytes, which gives
            ' a 28-character Base64 string ending in one "=".
            Using objAlgorithme As HashAlgorithm = HashAlgorithm.Create(If(String.IsNullOrEmpty(strAlgorithme), "SHA1", strAlgorithme))
                ' The file is opened read-only and hashed as a stream. A missing file raises an
                ' exception to the caller.
                Using objFlux As New FileStream(CheminReel(strCheminFichier), FileMode.Open, FileAccess.Read)
                    Return Convert.ToBase64String(objAlgorithme.ComputeHash(objFlux))
                End Using
            End Using
        End Function

    End Module

    Public Module GestionFichierXML

        ''' <summary>Fichier de configuration de la suite (Config.XML).</summary>
        Public Class ConfigXMLSe
            ''' <summary>
            ''' ChargementConfigXML reads this path, so it must be set before that call. While it is
            ''' empty, the load fails and the failure is logged.
            ''' </summary>
            Public Shared FichierConfig As String = ""
        End Class

        ''' <summary>
        ''' Un fichier XML reçu sur une seule ligne est réécrit un élément par ligne, comme les
        ''' fichiers CFONB sont découpés en enregistrements ; un fichier déjà sur plusieurs lignes
        ''' garde ses octets.
        ''' </summary>
        Public Sub DecoupageXMLBigFile(ByVal strCheminFichier As String)
            Dim strFichier As String = CheminReel(strCheminFichier)
            ' The decision rests on content. If the trimmed text contains a CR or LF, the file is
            ' already multi-line and is left untouched. Trim means a one-line file that ends with
            ' a newline still counts as one line.
            If File.ReadAllText(strFichier).Trim().IndexOfAny(vbCrLf.ToCharArray()) >= 0 Then Exit Sub
            Dim objDocument As New XmlDocument()
            ' Whitespace-only text is dropped so that Indent can put each element on its own line.
            objDocument.PreserveWhitespace = False
            ' With no resolver, no external DTD or entity is fetched during the load.
            objDocument.XmlResolver = Nothing
            objDocument.Load(strFichier)
            Dim objReglages As New XmlWriterSettings()
            objReglages.Indent = True
            ' The output is UTF-8 without a byte order mark.
            objReglages.Encoding = New UTF8Encoding(False)
            ' The result is written to a ".tmp" sibling first. If Load or Save throws, the
            ' original file stays as it was, and it is only replaced after a complete write.
            Using objEcrivain As XmlWriter = XmlWriter.Create(strFichier & ".tmp", objReglages)
                objDocument.Save(objEcrivain)
            End Using
            File.Delete(strFichier)
            File.Move(strFichier & ".tmp", strFichier)
        End Sub

    End Module

    Public Module LanceurGeneral

        ''' <summary>
        ''' Lit dans Config.XML le profil demandé : son nom devient l'utilisateur en cours et son
        ''' CHEMINDONNEES le dossier des bases.
        ''' </summary>
        Public Sub ChargementConfigXML(ByVal strProfil As String)
            Try
                ' Names are matched by LocalName, so any namespace or prefix in Config.XML is
                ' accepted. Every PROFILS element at any depth is tried in document order.
                Dim objConfig As XDocument = XDocument.Load(CheminReel(GestionFichierXML.ConfigXMLSe.FichierConfig))
                For Each objProfil As XElement In objConfig.Descendants().Where(Function(e) e.Name.LocalName = "PROFILS")
                    Dim objNom As XElement = objProfil.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "NOM")
                    If objNom IsNot Nothing AndAlso objNom.Value = strProfil Then
                        ' The profile name is set even when CHEMINDONNEES is absent, and
                        ' gstrCheminDonnees then keeps its previous value. If no profile matches,
                        ' neither value changes and nothing is logged.
                        General.gstrNomUtilisateurProfilEnCours = strProfil
                        Dim objChemin As XElement = objProfil.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "CHEMINDONNEES")
                        If objChemin IsNot Nothing Then BaseDeDonnees.gstrCheminDonnees = objChemin.Value
                        Exit For
                    End If
                Next
            Catch ex As Exception
                ' Any failure, including an unset FichierConfig (which makes XDocument.Load
                ' receive ""), is written to the exception journal instead of being raised.
                GestionLogs.Ecrit_Log_Exception("ChargementConfigXML : " & ex.Message)
            End Try
        End Sub

    End Module

End Namespace
