Imports System.Globalization
Imports System.IO
Imports System.Xml

Namespace Global.TurboDLL

    ''' <summary>
    ''' Outils communs de la suite : traduction, conversions des valeurs lues en base, dates au format
    ''' des requêtes, journal d'erreurs et rapport d'exécution.
    ''' </summary>
    Public Module General

        ''' <summary>Codes d'opération des flux reconnus (le nom sert de TYPE_FLUX en base).</summary>
        Public Enum TypeFichier
            INCONNU = 0
            VIREMENT
            VIREMENT_COMMERCIAL
            VIREMENT_TRESORERIE
            PRELEVEMENT
            LCR
            ETRANGER
            CREDIT_ONU_MT101
            SEPACREDIT_HT_V3
            SEPACREDIT_HT_V4
            SEPACREDIT_ONU_INST
            SEPADEBIT
            SEPADEBIT_B2B
            SEPADEBIT_PAIE_INST
            CREDIT_FR_INST
            BDF_FR_INST
            EDIFACT
        End Enum

        Public gintLogoPackage As Integer = 0
        Public gblnAfficherLogoTurbo As Boolean = True
        Public gintIdUtilisateur As Integer
        Public gstrNomUtilisateurProfilEnCours As String = ""
        Public rnd As New Random()

        Private gdicTraductions As Dictionary(Of String, String) = Nothing
        Private ReadOnly glstRapport As New List(Of String)

        ''' <summary>
        ''' Texte dans la langue courante : les textes de la suite sont écrits en français, la
        ''' traduction n'a lieu que lorsqu'un dictionnaire a été construit.
        ''' </summary>
        Public Function Traduire(ByVal strTexte As String) As String
            Dim strTraduction As String = Nothing
            If gdicTraductions IsNot Nothing AndAlso strTexte IsNot Nothing AndAlso gdicTraductions.TryGetValue(strTexte, strTraduction) Then
                Return strTraduction
            End If
            Return strTexte
        End Function

        ''' <summary>Nothing garde le français (langue des textes), sinon les paires texte/traduction.</summary>
        Public Sub GeneralConstruireDictionnaire(ByVal dicTraductions As Dictionary(Of String, String))
            gdicTraductions = dicTraductions
        End Sub

        Public Function IsEmpty(ByVal objValeur As Object, ByVal blnTrim As Boolean) As Boolean
            If objValeur Is Nothing OrElse IsDBNull(objValeur) Then Return True
            Dim strValeur As String = objValeur.ToString()
            If blnTrim Then strValeur = strValeur.Trim()
            Return strValeur.Length = 0
        End Function

        ''' <summary>Valeur lue en base en texte ; NULL donne "" si blnVideSiNull, sinon Nothing.</summary>
        Public Function TransformeCStr(ByVal objValeur As Object, ByVal blnTrim As Boolean, ByVal blnVideSiNull As Boolean) As String
            If objValeur Is Nothing OrElse IsDBNull(objValeur) Then Return If(blnVideSiNull, "", Nothing)
            Dim strValeur As String = objValeur.ToString()
            Return If(blnTrim, strValeur.Trim(), strValeur)
        End Function

        Public Function TransformeCInt(ByVal objValeur As Object, ByVal intDefaut As Integer) As Integer
            If IsEmpty(objValeur, True) Then Return intDefaut
            Dim dblValeur As Double
            If Double.TryParse(objValeur.ToString().Trim(), NumberStyles.Any, CultureInfo.InvariantCulture, dblValeur) _
               OrElse Double.TryParse(objValeur.ToString().Trim(), NumberStyles.Any, CultureInfo.CurrentCulture, dblValeur) Then
                Return CInt(dblValeur)
            End If
            Return intDefaut
        End Function

        ''' <summary>Booléen d'une valeur de base ou d'INI : True, Vrai, Oui, O, ou un nombre non nul.</summary>
        Public Function TransformeCBool(ByVal objValeur As Object) As Boolean
            If IsEmpty(objValeur, True) Then Return False
            If TypeOf objValeur Is Boolean Then Return CBool(objValeur)
            Dim strValeur As String = objValeur.ToString().Trim().ToUpperInvariant()
            Select Case strValeur
                Case "TRUE", "VRAI", "OUI", "O", "YES"
                    Return True
                Case "FALSE", "FAUX", "NON", "N", "NO"
                    Return False
            End Select
            Dim dblValeur As Double
            Return Double.TryParse(strValeur, NumberStyles.Any, CultureInfo.InvariantCulture, dblValeur) AndAlso dblValeur <> 0
        End Function

        ''' <summary>Date littérale Access #mois/jour/année#, avec l'heure si blnAvecHeure.</summary>
        Public Function FormaterDate(ByVal dteDate As Date, ByVal blnAvecHeure As Boolean) As String
            Return "#" & dteDate.ToString(If(blnAvecHeure, "M/d/yyyy H:mm:ss", "M/d/yyyy"), CultureInfo.InvariantCulture) & "#"
        End Function

        ''' <summary>Date littérale SQL Server (style 120, indépendant de la langue du serveur).</summary>
        Public Function SQLFormaterDate(ByVal dteDate As Date) As String
            Return "CONVERT(DATETIME, '" & dteDate.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "', 120)"
        End Function

        ''' <summary>Les intNbCaracteres premiers caractères (le texte entier s'il est plus court).</summary>
        Public Function CutString(ByVal strTexte As String, ByVal intNbCaracteres As Integer) As String
            If strTexte Is Nothing Then Return ""
            Return If(strTexte.Length > intNbCaracteres, strTexte.Substring(0, intNbCaracteres), strTexte)
        End Function

        ''' <summary>
        ''' Date d'une zone CFONB JJMMA (année sur un chiffre, prise dans la décennie la plus proche
        ''' d'aujourd'hui) ou JJMMAA.
        ''' </summary>
        Public Function TransmissionFormaterDates(ByVal strDate As String) As Date
            strDate = If(strDate, "").Trim()
            Dim intJour As Integer = CInt(strDate.Substring(0, 2))
            Dim intMois As Integer = CInt(strDate.Substring(2, 2))
            Dim intAnnee As Integer
            If strDate.Length >= 6 Then
                intAnnee = CultureInfo.InvariantCulture.Calendar.ToFourDigitYear(CInt(strDate.Substring(4, 2)))
            Else
                Dim intChiffre As Integer = CInt(strDate.Substring(4, 1))
                intAnnee = Today.Year - Today.Year Mod 10 + intChiffre
                If intAnnee > Today.Year + 5 Then intAnnee -= 10
                If intAnnee < Today.Year - 5 Then intAnnee += 10
            End If
            Return New Date(intAnnee, intMois, intJour)
        End Function

        ''' <summary>Erreur de sévérité 2 (non bloquante) : ajoutée au journal des exceptions.</summary>
        Public Sub AddErreurSev2ToLog(ByVal strMessage As String)
            GestionLogs.Ecrit_Log_Exception("[SEV2] " & strMessage)
        End Sub

        ''' <summary>Entrée du rapport d'exécution, écrit par PrintLog.</summary>
        Public Sub AddEntreeRapport(ByVal strMessage As String, ByVal objException As Exception, ByVal blnErreur As Boolean, ByVal blnAfficher As Boolean, ByVal blnEcrireImmediatement As Boolean)
            Dim strLigne As String = Now.ToString("dd/MM/yyyy HH:mm:ss") & If(blnErreur, " [ERREUR] ", " ") & strMessage
            If objException IsNot Nothing Then strLigne &= " : " & objException.Message
            SyncLock glstRapport
                glstRapport.Add(strLigne)
            End SyncLock
            If blnAfficher AndAlso Not Global.WindowsApplication1.General.GMode_automatique Then MessageBox.Show(strMessage, "Télétransmission")
            If blnEcrireImmediatement Then PrintLog(False)
        End Sub

        ''' <summary>Écrit le rapport d'exécution dans le dossier des logs techniques (rapport_aaaaMMjj.txt).</summary>
        Public Sub PrintLog(ByVal blnVider As Boolean)
            Try
                SyncLock glstRapport
                    If glstRapport.Count = 0 Then Exit Sub
                    File.AppendAllLines(Path.Combine(GestionLogs.DossierLogs(), "rapport_" & Now.ToString("yyyyMMdd") & ".txt"), glstRapport)
                    glstRapport.Clear()
                End SyncLock
            Catch
            End Try
        End Sub

        ''' <summary>Les bases livrées avec le programme ne portent pas de mot de passe.</summary>
        Public Function getBddPass() As String
            Return ""
        End Function

        ''' <summary>Compte SQL Server : [SQL] Login du fichier BPEuro.ini.</summary>
        Public Function getBddLoginSQLServer() As String
            Return GestionDesFichiersIni.BPEuroIni().LireINI("SQL", "Login", "")
        End Function

        Public Function getBddPassSQLServer() As String
            Return GestionDesFichiersIni.BPEuroIni().LireINI("SQL", "Password", "")
        End Function

        ''' <summary>Numéro du jeu de logos ([LOGO] PACKAGE) et affichage du logo Turbo ([LOGO] LOGO_TURBO) du BPEuro.ini.</summary>
        Public Sub LireFichierIniLogo()
            Dim objIni As GestionDesFichiersIni.GestionFichierIni = GestionDesFichiersIni.BPEuroIni()
            gintLogoPackage = TransformeCInt(objIni.LireINI("LOGO", "PACKAGE", "0"), 0)
            gblnAfficherLogoTurbo = TransformeCBool(objIni.LireINI("LOGO", "LOGO_TURBO", "True"))
        End Sub

        ''' <summary>Un fichier XML est valide s'il se lit contre le schéma nommé, pris dans le dossier XSD du programme.</summary>
        Public Function isValidFichierXML(ByVal strCheminFichier As String, ByVal strSchema As String) As Boolean
            Try
                Dim strXsd As String = GestionDesFichiersIni.CheminReel(Path.Combine(Application.StartupPath, "XSD", strSchema))
                Dim objSettings As New XmlReaderSettings()
                objSettings.ValidationType = ValidationType.Schema
                objSettings.XmlResolver = Nothing
                objSettings.Schemas.Add(Nothing, strXsd)
                ' A root element that the schema does not declare is only a warning: it fails too.
                objSettings.ValidationFlags = objSettings.ValidationFlags Or Schema.XmlSchemaValidationFlags.ReportValidationWarnings
                AddHandler objSettings.ValidationEventHandler, Sub(sender, e) Throw e.Exception
                Using objLecteur As XmlReader = XmlReader.Create(GestionDesFichiersIni.CheminReel(strCheminFichier), objSettings)
                    While objLecteur.Read()
                    End While
                End Using
                Return True
            Catch
                Return False
            End Try
        End Function

        Public Function isFichierZip(ByVal strCheminFichier As String) As Boolean
            Return DebutFichier(strCheminFichier, 4) = "PK" & Chr(3) & Chr(4)
        End Function

        Public Function IsPdfFile(ByVal strCheminFichier As String) As Boolean
            Return DebutFichier(strCheminFichier, 5) = "%PDF-"
        End Function

        Private Function DebutFichier(ByVal strCheminFichier As String, ByVal intLongueur As Integer) As String
            Try
                Using objFlux As New FileStream(GestionDesFichiersIni.CheminReel(strCheminFichier), FileMode.Open, FileAccess.Read)
                    Dim tabOctets(intLongueur - 1) As Byte
                    Dim intLus As Integer = objFlux.Read(tabOctets, 0, intLongueur)
                    Return Text.Encoding.GetEncoding(28591).GetString(tabOctets, 0, intLus)
                End Using
            Catch
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Sort d'un fichier envoyé, selon le bp_etew.ini du programme : [GENERAL] Suppression_fichier (O supprime,
        ''' BAK renomme en .bak, HORODATER_BAK en .aaaaMMjjHHmmss.bak, N garde) puis
        ''' [DEPLACEMENT_FICHIER] DEPLACEMENT / PATH_DEPLACEMENT.
        ''' </summary>
        Public Sub TraitementFichierApresEnvoi(ByVal strCheminFichier As String)
            Try
                Dim objIni As New GestionDesFichiersIni.GestionFichierIni(Global.WindowsApplication1.General.IniFile)
                Dim strFichier As String = GestionDesFichiersIni.CheminReel(strCheminFichier)
                If Not File.Exists(strFichier) Then Exit Sub
                Select Case objIni.LireINI("GENERAL", "Suppression_fichier", "N").Trim().ToUpperInvariant()
                    Case "O"
                        File.Delete(strFichier)
                        Exit Sub
                    Case "BAK"
                        strFichier = Renommer(strFichier, strFichier & ".bak")
                    Case "HORODATER_BAK"
                        strFichier = Renommer(strFichier, strFichier & "." & Now.ToString("yyyyMMddHHmmss") & ".bak")
                End Select
                If TransformeCBool(objIni.LireINI("DEPLACEMENT_FICHIER", "DEPLACEMENT", "FALSE")) Then
                    Dim strDossier As String = GestionDesFichiersIni.CheminReel(objIni.LireINI("DEPLACEMENT_FICHIER", "PATH_DEPLACEMENT", ""))
                    If strDossier <> "" Then
                        Directory.CreateDirectory(strDossier)
                        Renommer(strFichier, Path.Combine(strDossier, Path.GetFileName(strFichier)))
                    End If
                End If
            Catch ex As Exception
                GestionLogs.Ecrit_Log_Exception("TraitementFichierApresEnvoi " & strCheminFichier & " : " & ex.Message)
            End Try
        End Sub

        Private Function Renommer(ByVal strSource As String, ByVal strCible As String) As String
            If File.Exists(strCible) Then File.Delete(strCible)
            File.Move(strSource, strCible)
            Return strCible
        End Function

        ''' <summary>Paramètres "CLE=VALEUR" séparés par ";", "|" ou des fins de ligne.</summary>
        Public Class Chaine
            Private ReadOnly dicValeurs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Private ReadOnly lstCles As New List(Of String)

            Public Sub New(ByVal objTexte As Object)
                If objTexte Is Nothing OrElse IsDBNull(objTexte) Then Exit Sub
                For Each strElement As String In objTexte.ToString().Split({";"c, "|"c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                    Dim intEgal As Integer = strElement.IndexOf("="c)
                    If intEgal <= 0 Then Continue For
                    Dim strCle As String = strElement.Substring(0, intEgal).Trim().ToUpperInvariant()
                    If Not dicValeurs.ContainsKey(strCle) Then lstCles.Add(strCle)
                    dicValeurs(strCle) = strElement.Substring(intEgal + 1).Trim()
                Next
            End Sub

            ''' <summary>Les clés, séparées par "|".</summary>
            Public ReadOnly Property GetCles As String
                Get
                    Return String.Join("|", lstCles)
                End Get
            End Property

            Public Function GetValeur(ByVal strCle As String) As String
                Dim strValeur As String = Nothing
                Return If(dicValeurs.TryGetValue(strCle, strValeur), strValeur, "")
            End Function
        End Class

    End Module

    ''' <summary>Type de notification de l'avancement (Communication.MyNotification).</summary>
    Public Enum MyNotifications
        StatusProgressAuto = 1
        StatusProgressManual = 2
    End Enum

    ''' <summary>Codes de sortie du programme.</summary>
    Public Enum Enumere
        ecPayProfileMngt = 2
    End Enum

End Namespace
