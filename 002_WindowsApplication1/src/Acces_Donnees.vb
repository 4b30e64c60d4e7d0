' Fills the RELANCE table with one row per transfer that the current run (IDEXE) must perform, and
' later records each row's outcome. Initialisation_Relance picks OPERATION rows from the launch
' type and element (operation id, file, scenario, MOPE list or EBICS parameters) and passes each
' row to InsertionRelance. InsertionRelance builds a Relance, checks the time window and the file
' or folder, then inserts. Masked file names go through BoucleInsertionRelance, which calls
' InsertionRelance once per file, and files without an operation fall back to
' InsertionRelanceSansOperation. UpdateRelance and the interruption and reset methods then set or
' clear OK for the same IDEXE.
Imports System.Text
Imports System.IO
Imports DevExpress.XtraEditors

''' <summary>
''' Module members are shared process-wide, so the fields below are global state seen by every
''' caller and by the forms this code opens.
''' </summary>
Module Acces_Donnees

    ''' <summary>
    ''' Lazily created singleton. ModuleTransmission.ValeurModule ("6") is the data source passed to
    ''' every SELECT in this file except the BPEURO fallback in the Relance file constructor.
    ''' ModuleTransmission.BDD ("6") is the target passed to every INSERT and UPDATE.
    ''' </summary>
    Public ListeModule As clsListeModule = clsListeModule.getInstance
    ''' <summary>
    ''' Holds the SCE_OPE rows of the scenario being launched. The "sce" branch and the scenario -1
    ''' path of "mop" each replace it before opening FrmSelectionOperation, and the insertion loops
    ''' that follow read from it.
    ''' </summary>
    Public DataTableSce_Ope As DataTable
    ''' <summary>
    ''' Set to True only by the EBICS "INITIALISATION" launch, just before the INI and HIA rows are
    ''' queued; nothing in this file resets it.
    ''' </summary>
    Public GblnAssistantInitialisation_EBICS As Boolean = False

    ''' <summary>
    ''' Dispatches on the launch type, compared in lower case so "IDO" and "ido" behave alike, and
    ''' reads Element as an operation id, a file path, a scenario name or a key=value list
    ''' accordingly. Branches queue rows through InsertionRelance or Insertion_Relance_Ebics, and
    ''' call General.FermetureProgramme(0) when they cannot. An exception outside the "mop" branch's
    ''' own handler is caught at the end and reported, through the TSS report when GMode_Depuis_TSS
    ''' is set and in a message box otherwise.
    ''' </summary>
    Public Sub Initialisation_Relance(ByVal Element As String, ByVal Type As String)

        Try
            Select Case LCase(Type)
                Case "ido"
                    Dim req As String
                    ' Val converts the leading numeric part of Element, so "42" and "42abc" both
                    ' query id 42. A non-numeric value queries id 0 and normally ends in the
                    ' no-operation message.
                    req = "SELECT * FROM OPERATION WHERE ID_OPERATION =" & Val(Element) & ";"

                    Dim DataTableOperation As DataTable
                    ' All lookups in this sub read through this call, with the transmission module
                    ' code as data source.
                    DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

                    Dim nb_rows As Integer
                    nb_rows = DataTableOperation.Rows.Count
                    ' Exactly one row is required. Zero or several matches are both treated as a
                    ' configuration problem; the message is shown only outside service mode, and
                    ' the shutdown routine is called in either case.
                    If nb_rows = 0 Then
                        If Not General.GMode_Service Then
                            XtraMessageBox.Show(TurboDLL.General.Traduire("Aucune opération n'a été trouvée pour l'id opération") & " " & Element,
                                "Télétransmission")
                        End If
                        General.FermetureProgramme(0)
                    ElseIf nb_rows > 1 Then
                        If Not General.GMode_Service Then
                            XtraMessageBox.Show(TurboDLL.General.Traduire("Il existe") & " " & nb_rows & " " & TurboDLL.General.Traduire("opérations paramétrées dans le logiciel de communication bancaire qui envoient le fichier") & " " & Element & "." & vbCrLf &
                                            TurboDLL.General.Traduire("Veuillez modifier le paramétrage de vos opérations."), "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        General.FermetureProgramme(0)
                    Else
                        Dim DataRow As DataRow = DataTableOperation.Rows(0)
                        ' InsertionRelance returns 0 when nothing was written. It also returns 1
                        ' for cases it settled itself, such as an existing received file that is
                        ' kept or a file already being sent, so only 0 is reported here.
                        Dim cr_insert As Integer = InsertionRelance(DataRow)
                        If (cr_insert = 0) Then
                            If Not General.GMode_Service Then
                                XtraMessageBox.Show(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"),
                                    "Télétransmission")
                            End If
                            General.FermetureProgramme(0)
                        End If
                    End If

                Case "ope"
                    ' Exact lookup by file path. Quotes in the path are doubled, so a name like
                    ' L'EST.txt stays inside the literal. NOM_COMPLET joins the operation and
                    ' server names for display in the choice form used when several rows match.
                    Dim req As String = "SELECT OPERATION.*, OPERATION.NOM_OPERATION + ' - ' + SERVEUR.NOM_SERVEUR AS NOM_COMPLET FROM OPERATION, SERVEUR WHERE NOM_FICHIER ='" & Replace(Element, "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR;"
                    Dim DataTableOperation As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    Dim nb_rows As Integer = DataTableOperation.Rows.Count

                    If nb_rows = 0 Then
                        Dim NewFileName As String

                        'Cas particulier du virement d'équilibrage (VirGAB)
                        If InStr(Element, "__VIR_EQUI") > 0 Then

                            ' Equilibrium transfer files carry an extra "__VIR_EQUI" marker. The
                            ' marker is removed to find the configured operation, and the row's
                            ' NOM_FICHIER is then set back to the real name so the insert uses the
                            ' actual file. Example: C:\out\VIR__VIR_EQUI.txt is looked up as
                            ' C:\out\VIR.txt.
                            req = "SELECT OPERATION.*, OPERATION.NOM_OPERATION + ' - ' + SERVEUR.NOM_SERVEUR AS NOM_COMPLET FROM OPERATION, SERVEUR WHERE NOM_FICHIER ='" & Replace(Element.Replace("__VIR_EQUI", ""), "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR;"
                            DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                            nb_rows = DataTableOperation.Rows.Count
                            If nb_rows > 0 Then
                                ' Only the first row is renamed; if several operations matched,
                                ' the other rows keep the configured name.
                                DataTableOperation.Rows(0).Item("NOM_FICHIER") = Element
                            End If

                        ElseIf Element.Length >= 10 AndAlso Text.RegularExpressions.Regex.IsMatch(Element, "([a-zA-Z0-9]+)(__[0-9][0-9][0-9][0-9])") Then 'Cas particulier du fichier relevé uploadé avec séquence en 4 chiffres

                            Try
                                ' Drops the six characters before the last four, which strips a
                                ' "__NNNN" sequence placed just before a three-letter extension.
                                ' Example: "REL01__0007.txt" has length 15, so Left(…, 5) gives
                                ' "REL01", Right(…, 4) gives ".txt", and the lookup uses
                                ' "REL01.txt". The regex is not anchored, so the trim always works
                                ' from the end of the name whatever part matched. Any exception
                                ' here is swallowed and nb_rows stays 0.
                                NewFileName = Left(Element, Element.Length - 10) & Right(Element, 4)

                                req = "SELECT OPERATION.*, OPERATION.NOM_OPERATION + ' - ' + SERVEUR.NOM_SERVEUR AS NOM_COMPLET FROM OPERATION, SERVEUR WHERE NOM_FICHIER ='" & Replace(NewFileName, "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR;"
                                DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                nb_rows = DataTableOperation.Rows.Count
                                If nb_rows > 0 Then
                                    DataTableOperation.Rows(0).Item("NOM_FICHIER") = Element
                                End If

                            Catch ex As Exception

                            End Try

                        End If

                    End If

                    ' Third attempt: operations whose configured NOM_FICHIER is a mask containing
                    ' * or ?, restricted to servers with the bank code found in the file. An empty
                    ' code becomes "%", which LIKE matches against any bank code.
                    If nb_rows = 0 Then
                        'Recuperation des opérations qui ont comme nom de fichier un masque (quand le nom du fichier comporte un * ou un ?)
                        Dim CodeBanqueRemise As String = Communication.Detection_Code_Banque_Remise(Element)
                        If Trim(CodeBanqueRemise) = "" Then CodeBanqueRemise = "%"
                        ' The brackets in '%[*]%' and '%[?]%' make * and ? literal characters in
                        ' the LIKE pattern, so only stored names that actually contain those
                        ' wildcards are returned.
                        req = "SELECT OPERATION.*, OPERATION.NOM_OPERATION + ' - ' + SERVEUR.NOM_SERVEUR AS NOM_COMPLET FROM OPERATION, SERVEUR WHERE (NOM_FICHIER LIKE '%[*]%' OR NOM_FICHIER LIKE '%[?]%') AND SERVEUR.CODE_BANQUE LIKE '" & Replace(CodeBanqueRemise, "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR;"
                        Dim DataTableOperationMask As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                        ' Reads the file once, before the loop. Its Type_Fichier decides below
                        ' which EBICS file formats may accept the file.
                        Dim Fichier_Ope As New TurboDLL.CLSContenuFichier(Element, False, True, False)
                        For Each Row_OPE As DataRow In DataTableOperationMask.Rows
                            ' A mask applies only to files in its own folder. The folder
                            ' comparison ignores case, in line with Windows path rules.
                            If System.IO.Path.GetDirectoryName(Row_OPE.Item("NOM_FICHIER")).ToLower = System.IO.Path.GetDirectoryName(Element).ToLower Then
                                Try
                                    ' Directory.GetFiles expands the mask in its folder, and the
                                    ' file is accepted when one of the results equals Element,
                                    ' ignoring case. Example: mask D:\rem\*.vir and Element
                                    ' D:\REM\pay1.VIR match. A missing folder or an invalid mask
                                    ' throws, the exception is swallowed, and that mask row is
                                    ' skipped.
                                    Dim Files() As String = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(Row_OPE.Item("NOM_FICHIER")), System.IO.Path.GetFileName(Row_OPE.Item("NOM_FICHIER")))
                                    For Each File As String In Files
                                        If LCase(File) = LCase(Element) Then
                                            ' For EBICS servers the file type is checked against
                                            ' the operation's format. An ETR file is accepted only
                                            ' by an operation whose OPE_EBICS FILE_FORMAT contains
                                            ' cfonb320, and a VIR file only by a cfonb160 one. Any
                                            ' other file type, and any non-EBICS server, is
                                            ' accepted as is.
                                            If Row_OPE.Item("TYPE_SERVEUR") = "EBICS" Then
                                                Select Case Fichier_Ope.Type_Fichier
                                                    Case "ETR"
                                                        Dim ReqFileFormat As String = "SELECT ID_OPERATION FROM OPE_EBICS WHERE ID_OPERATION=" & Row_OPE.Item("ID_OPERATION") & " AND FILE_FORMAT LIKE ('%cfonb320%')"
                                                        Dim FileFormatEBICS As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(ReqFileFormat, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                                        If FileFormatEBICS.Rows.Count > 0 Then
                                                            Row_OPE.Item("NOM_FICHIER") = Element
                                                            ' The accepted mask row gets the real file name and
                                                            ' is copied by position into DataTableOperation.
                                                            ' This works because both queries use the same
                                                            ' select list and therefore the same column order.
                                                            DataTableOperation.Rows.Add(Row_OPE.ItemArray)
                                                        End If
                                                    Case "VIR"
                                                        Dim ReqFileFormat As String = "SELECT ID_OPERATION FROM OPE_EBICS WHERE ID_OPERATION=" & Row_OPE.Item("ID_OPERATION") & " AND FILE_FORMAT LIKE ('%cfonb160%')"
                                                        Dim FileFormatEBICS As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(ReqFileFormat, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                                        If FileFormatEBICS.Rows.Count > 0 Then
                                                            Row_OPE.Item("NOM_FICHIER") = Element
                                                            DataTableOperation.Rows.Add(Row_OPE.ItemArray)
                                                        End If
                                                    Case Else
                                                        Row_OPE.Item("NOM_FICHIER") = Element
                                                        DataTableOperation.Rows.Add(Row_OPE.ItemArray)
                                                End Select
                                            Else
                                                Row_OPE.Item("NOM_FICHIER") = Element
                                                DataTableOperation.Rows.Add(Row_OPE.ItemArray)
                                            End If
                                        End If
                                    Next
                                Catch ex As Exception

                                End Try
                            End If
                        Next

                        ' Recounts after the mask search. When there is still no candidate,
                        ' InsertionRelanceSansOperation tries to queue the file from its own
                        ' content and bank code alone, and a positive result ends the sub here.
                        nb_rows = DataTableOperation.Rows.Count
                        If nb_rows = 0 Then
                            nb_rows = InsertionRelanceSansOperation(Element)
                            If nb_rows > 0 Then
                                Exit Sub
                            End If
                        End If

                        ' Zero candidates ends with a message, shown here whatever the mode. One
                        ' candidate is queued directly. Several candidates open
                        ' FrmChoixOperationFichier so the user can pick one.
                        Select Case nb_rows
                            Case 0
                                XtraMessageBox.Show(TurboDLL.General.Traduire("Aucune opération n'a été trouvée pour le fichier") & " " & Element,
                                    "Télétransmission")
                                General.FermetureProgramme(0)
                            Case 1
                                Dim DataRow As DataRow = DataTableOperation.Rows(0)
                                Dim cr_insert As Integer = InsertionRelance(DataRow)
                                If (cr_insert = 0) Then
                                    XtraMessageBox.Show(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"),
                                        "Télétransmission")
                                    General.FermetureProgramme(0)
                                End If
                            Case Is > 1
                                Dim nom_fichier As String = CStr(DataTableOperation.Rows(0).Item("NOM_FICHIER"))
                                Dim message As String = TurboDLL.General.Traduire("Il existe plusieurs opérations qui envoient le fichier") & " " & nom_fichier
                                ' The form receives the candidate table, including NOM_COMPLET for
                                ' display; the chosen id is read back from its Tag.
                                Dim Frm = New FrmChoixOperationFichier(DataTableOperation, message)
                                Dim rslt As DialogResult = Frm.ShowDialog()
                                ' Cancel, Abort and Ignore leave without queuing anything. Any
                                ' other result is taken as a choice, and Frm.Tag must then hold
                                ' the chosen ID_OPERATION, which CInt converts.
                                If (rslt = Windows.Forms.DialogResult.Cancel) OrElse (rslt = Windows.Forms.DialogResult.Abort) OrElse (rslt = Windows.Forms.DialogResult.Ignore) Then
                                    Exit Sub
                                End If
                                Dim ID_Operation As Integer = CInt(Frm.Tag)
                                req = "SELECT * FROM OPERATION WHERE ID_OPERATION =" & ID_Operation & ";"
                                ' The chosen operation is re-read by id and its NOM_FICHIER is
                                ' overwritten with Element. A mask or a trimmed name stored in the
                                ' configuration is thus replaced by the real file before
                                ' InsertionRelance builds the Relance.
                                DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                DataTableOperation.Rows(0).Item("NOM_FICHIER") = Element
                                Dim DataRow As DataRow = DataTableOperation.Rows(0)
                                Dim cr_insert As Integer = InsertionRelance(DataRow)
                                If (cr_insert = 0) Then
                                    XtraMessageBox.Show(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"),
                                        "Télétransmission")
                                    General.FermetureProgramme(0)
                                End If
                        End Select
                    ElseIf nb_rows > 1 Then
                        ' Several operations share this exact file name, so the bank code detected
                        ' in the file is used as a tie-breaker. A single operation on a server
                        ' with that CODE_BANQUE is queued without asking. Zero or several
                        ' bank-code matches fall back to asking the user.
                        Dim Code_Banque_Remise As String = Communication.Detection_Code_Banque_Remise(Element)
                        'Écriture de la requête
                        req = "SELECT OPERATION.ID_SERVEUR AS ID_SERVEUR, SERVEUR.TYPE_SERVEUR as Type_Serveur, * FROM OPERATION, SERVEUR WHERE NOM_FICHIER ='" & Replace(Element, "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.CODE_BANQUE = '" & Replace(Code_Banque_Remise, "'", "''") & "';"

                        Dim DataTableOperationTemp As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                        nb_rows = DataTableOperationTemp.Rows.Count
                        If nb_rows = 1 Then
                            Dim DataRow As DataRow = DataTableOperationTemp.Rows(0)
                            Dim cr_insert As Integer = InsertionRelance(DataRow)
                            If (cr_insert = 0) Then
                                XtraMessageBox.Show("Erreur lors de l'initialisation de la table relance", "Télétransmission")
                                General.FermetureProgramme(0)
                            End If
                        ElseIf nb_rows <> 1 Then
                            ' The displayed name comes from the first row of the unnarrowed list.
                            ' The dialog is also given that full list, not the bank-code subset.
                            Dim nom_fichier As String = CStr(DataTableOperation.Rows(0).Item("NOM_FICHIER"))
                            Dim message As String = "Il existe plusieurs opérations qui envoient le fichier " & nom_fichier

                            'Demande quelle opération doit être utilisée
                            Dim Frm = New FrmChoixOperationFichier(DataTableOperation, message)
                            Dim rslt As DialogResult = Frm.ShowDialog()
                            If (rslt = Windows.Forms.DialogResult.Cancel) OrElse (rslt = Windows.Forms.DialogResult.Abort) OrElse (rslt = Windows.Forms.DialogResult.Ignore) Then
                                Exit Sub
                            End If
                            Dim ID_Operation As Integer = CInt(Frm.Tag)
                            req = "SELECT * FROM OPERATION WHERE ID_OPERATION =" & ID_Operation & ";"
                            DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                            DataTableOperation.Rows(0).Item("NOM_FICHIER") = Element
                            Dim DataRow As DataRow = DataTableOperation.Rows(0)
                            Dim cr_insert As Integer = InsertionRelance(DataRow)
                            If (cr_insert = 0) Then
                                XtraMessageBox.Show("Erreur lors de l'initialisation de la table relance", "Télétransmission")
                                General.FermetureProgramme(0)
                            End If
                        End If
                    Else
                        ' Exactly one row came from one of the lookups, and it is queued as is.
                        ' When a fallback found it, its NOM_FICHIER is already the real file.
                        Dim DataRow As DataRow = DataTableOperation.Rows(0)
                        Dim cr_insert As Integer = InsertionRelance(DataRow)
                        If (cr_insert = 0) Then
                            XtraMessageBox.Show("Erreur lors de l'initialisation de la table relance", "Télétransmission")
                            General.FermetureProgramme(0)
                        End If
                    End If

                Case "sce"

                    ' Runs first so that the "already launched today" question is asked before any
                    ' operation is read or queued.
                    MAJDate_Dernier_Lancement(Element)

                    Dim reqScenario As String = "SELECT SCE_OPE.* FROM SCE_OPE, SCENARIO WHERE SCENARIO.NOM_SCENARIO ='" & Replace(Element, "'", "''") & "' AND SCE_OPE.ID_Scenario = SCENARIO.ID_Scenario"
                    ' Fills the shared DataTableSce_Ope with the scenario's SCE_OPE links. An
                    ' unknown scenario name gives an empty table and ends in the not-found message
                    ' or log entry.
                    DataTableSce_Ope = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqScenario, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    Dim nb_rows As Integer = DataTableSce_Ope.Rows.Count
                    If nb_rows > 0 Then
                        Dim FrmSelecOpe = New FrmSelectionOperation
                        ' Interactive runs show the selection form. In service mode the form is
                        ' never displayed: RemplissageListeOperation and
                        ' EnregistrementListeOperation are called directly, and DialogResult is
                        ' set by hand so the check below reads the same value either way.
                        If Not General.GMode_Service Then
                            FrmSelecOpe.ShowDialog()
                        Else
                            ' False means no operation was added to the list; the log text gives
                            ' statements already present or missing files as the reasons.
                            Dim ExecScenario As Boolean = FrmSelecOpe.RemplissageListeOperation
                            If ExecScenario = False Then
                                FrmSelecOpe.DialogResult = DialogResult.Cancel
                                TurboDLL.GestionLogs.GestionLog.InsertLog("Teletransmission", TurboDLL.GestionLogs.CodeActionLog.LogDebug, TurboDLL.GestionLogs.TypeElementLog.Aucun, "", True, Nothing, True, Nothing, Nothing, "Télétransmission en mode service : Le scénario " & Element & " a été stoppé car aucune opération n'a été ajoutée (extraits déjà présents ou fichiers de remise absents)", True, Nothing, Nothing)

                            Else
                                FrmSelecOpe.EnregistrementListeOperation()
                                FrmSelecOpe.DialogResult = DialogResult.OK
                            End If
                        End If

                        If FrmSelecOpe.DialogResult = DialogResult.OK Then


                            'Mod code scenario
                            'Si une opération du scénario n'est pas associé au scénario trouvé : génération de messages d'erreur
                            'Dans ce cas, le programme se ferme
                            '_______________________________________________________________________________________________
                            nb_rows = DataTableSce_Ope.Rows.Count
                            ' The count is taken again after the form has returned, and every
                            ' SCE_OPE row is turned into a RELANCE row through its OPERATION
                            ' record. Rows(0) expects each linked operation to still exist; if one
                            ' does not, the exception goes to the outer handler.
                            For i As Integer = 0 To nb_rows - 1
                                Dim req As String = "SELECT * FROM OPERATION WHERE ID_Operation =" & DataTableSce_Ope.Rows(i)("ID_Operation") & ""
                                Dim DataTableOperation As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                Dim DataRow As DataRow = DataTableOperation.Rows(0)
                                Dim cr_insert As Integer = InsertionRelance(DataRow)
                                If cr_insert = 0 Then
                                    If Not General.GMode_Service Then
                                        XtraMessageBox.Show("Problème lors de l'initialisation de la table Relance  - aucun élément à traiter", "Télétransmission")
                                    Else
                                        TurboDLL.GestionLogs.GestionLog.InsertLog("Teletransmission", TurboDLL.GestionLogs.CodeActionLog.LogDebug, TurboDLL.GestionLogs.TypeElementLog.Aucun, "", True, Nothing, True, Nothing, Nothing, "Problème lors de l'initialisation de la table Relance - aucun élément à traiter", True, Nothing, Nothing)

                                    End If
                                    General.FermetureProgramme(0)
                                End If
                            Next
                            '___________________________________________________________________________________

                        Else
                            General.FermetureProgramme(0)
                        End If
                    Else
                        If Not General.GMode_Service Then
                            XtraMessageBox.Show("Le scénario " & Element & " n'a pas été trouvé dans la table scénario", "Télétransmission")
                        Else
                            TurboDLL.GestionLogs.GestionLog.InsertLog("Teletransmission", TurboDLL.GestionLogs.CodeActionLog.LogDebug, TurboDLL.GestionLogs.TypeElementLog.Aucun, "", True, Nothing, True, Nothing, Nothing, "Télétransmission en mode service : Le scénario " & Element & " n'a pas été trouvé dans la table scénario", True, Nothing, Nothing)
                        End If
                        General.FermetureProgramme(0)
                    End If

                Case "mop" 'Initialisation par un fichier MOPE

                    Try
                        ' The file list comes from an XML file in the technical log folder:
                        ' Scenario_SEPAmail.XML in SEPAmail mode, Scenario_Fichier.XML otherwise.
                        ' When that file does not exist, the branch uses the scenario with
                        ' ID_SCENARIO -1 further down.
                        Dim FichierScenario As String = Nothing
                        If General.GMode_SEPAmail Then
                            FichierScenario = IO.Path.Combine(Communication.GDirectoryLogTechnique, "Scenario_SEPAmail.XML")
                        Else
                            FichierScenario = IO.Path.Combine(Communication.GDirectoryLogTechnique, "Scenario_Fichier.XML")
                        End If

                        If IO.File.Exists(FichierScenario) Then
                            Dim liste As New Communication.Liste_Fichier
                            liste = Classes_Teletransmission_EBICS.DeserializeXMLToObject(IO.File.ReadAllText(FichierScenario), GetType(Communication.Liste_Fichier))

                            ' An empty list is reported, through the TSS report when launched from
                            ' there, and the shutdown routine is called.
                            If liste.Count = 0 Then
                                If General.GMode_Depuis_TSS Then
                                    TurboDLL.General.AddEntreeRapport("La liste des fichiers à envoyer est vide", Nothing, True, False, False)
                                Else
                                    XtraMessageBox.Show("La liste des fichiers à envoyer est vide", "Télétransmission", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If

                                General.FermetureProgramme(0)
                            End If

                            ' Only interactive runs outside TSS and SEPAmail modes let the user
                            ' narrow the list. Cancel, Abort and No call the shutdown routine and
                            ' leave the sub. OK replaces the list with the selection, and any
                            ' other result keeps the full list.
                            If Not General.GMode_Depuis_TSS AndAlso Not General.GMode_SEPAmail Then
                                Dim Frm = New FrmSelectionFichierMOPE(liste, "Sélection des fichiers à envoyer")
                                Select Case Frm.ShowDialog
                                    Case Windows.Forms.DialogResult.Cancel, Windows.Forms.DialogResult.Abort, DialogResult.No
                                        General.FermetureProgramme(0)
                                        Exit Sub
                                    Case Windows.Forms.DialogResult.OK
                                        liste = Frm.ListeSelectionFichier
                                End Select
                            End If

                            'Vérification que le fichier n'a pas été ajouté plusieurs fois à la liste
                            Dim ListeCheck As New List(Of String)

                            For Each Fichier As Communication.Fichier In liste

                                ' Duplicate paths are skipped, so a file listed twice is queued
                                ' once. List.Contains compares exactly, so two paths that differ
                                ' only in case are both kept.
                                If ListeCheck.Contains(Fichier.Value) Then Continue For

                                ListeCheck.Add(Fichier.Value)

                                ' Each file goes through the same cascade as the "ope" branch:
                                ' exact name, "__VIR_EQUI" marker, trimmed "__NNNN" sequence,
                                ' folder masks, then InsertionRelanceSansOperation. Unlike "ope",
                                ' the mask step here does not check EBICS file formats.
                                Dim reqMOPE As String = "SELECT OPERATION.*, OPERATION.NOM_OPERATION + ' - ' + SERVEUR.NOM_SERVEUR AS NOM_COMPLET FROM OPERATION, SERVEUR WHERE NOM_FICHIER ='" & Replace(Fichier.Value, "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR;"
                                Dim DataTableOperation As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqMOPE, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                Dim nb_rows As Integer = DataTableOperation.Rows.Count

                                If nb_rows = 0 Then
                                    Dim NewFileName As String

                                    'Cas particulier du virement d'équilibrage (VirGAB)
                                    If InStr(Fichier.Value, "__VIR_EQUI") > 0 Then

                                        reqMOPE = "SELECT OPERATION.*, OPERATION.NOM_OPERATION + ' - ' + SERVEUR.NOM_SERVEUR AS NOM_COMPLET FROM OPERATION, SERVEUR WHERE NOM_FICHIER ='" & Replace(Fichier.Value.Replace("__VIR_EQUI", ""), "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR;"
                                        DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqMOPE, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

                                        nb_rows = DataTableOperation.Rows.Count
                                        If nb_rows > 0 Then
                                            DataTableOperation.Rows(0).Item("NOM_FICHIER") = Fichier.Value
                                        End If

                                    ElseIf Fichier.Value.Length >= 10 AndAlso Text.RegularExpressions.Regex.IsMatch(Fichier.Value, "([a-zA-Z0-9]+)(__[0-9][0-9][0-9][0-9])") Then 'Cas particulier du fichier relevé uploadé avec séquence en 4 chiffres

                                        Try
                                            NewFileName = Left(Fichier.Value, Fichier.Value.Length - 10) & Right(Fichier.Value, 4)

                                            reqMOPE = "SELECT OPERATION.*, OPERATION.NOM_OPERATION + ' - ' + SERVEUR.NOM_SERVEUR AS NOM_COMPLET FROM OPERATION, SERVEUR WHERE NOM_FICHIER ='" & Replace(NewFileName, "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR;"
                                            DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqMOPE, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                            nb_rows = DataTableOperation.Rows.Count
                                            If nb_rows > 0 Then
                                                DataTableOperation.Rows(0).Item("NOM_FICHIER") = Fichier.Value
                                            End If

                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If

                                If nb_rows = 0 Then
                                    'Recuperation des opérations qui ont comme nom de fichier un masque (quand le nom du fichier comporte un * ou un ?)
                                    Dim CodeBanqueRemise As String = Communication.Detection_Code_Banque_Remise(Fichier.Value)
                                    If Trim(CodeBanqueRemise) = "" Then CodeBanqueRemise = "%"
                                    reqMOPE = "SELECT OPERATION.*, OPERATION.NOM_OPERATION + ' - ' + SERVEUR.NOM_SERVEUR AS NOM_COMPLET FROM OPERATION, SERVEUR WHERE (NOM_FICHIER LIKE '%[*]%' OR NOM_FICHIER LIKE '%[?]%') AND SERVEUR.CODE_BANQUE LIKE '" & Replace(CodeBanqueRemise, "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR;"
                                    Dim DataTableOperationMask As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqMOPE, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                    For Each Row_OPE As DataRow In DataTableOperationMask.Rows
                                        If System.IO.Path.GetDirectoryName(Row_OPE.Item("NOM_FICHIER")).ToLower = System.IO.Path.GetDirectoryName(Fichier.Value).ToLower Then
                                            Try
                                                Dim Files() As String = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(Row_OPE.Item("NOM_FICHIER")), System.IO.Path.GetFileName(Row_OPE.Item("NOM_FICHIER")))
                                                For Each File As String In Files
                                                    If LCase(File) = LCase(Fichier.Value) Then
                                                        Row_OPE("NOM_FICHIER") = Fichier.Value
                                                        DataTableOperation.Rows.Add(Row_OPE.ItemArray)
                                                    End If
                                                Next
                                            Catch ex As Exception

                                            End Try
                                        End If
                                    Next

                                    nb_rows = DataTableOperation.Rows.Count
                                    If nb_rows = 0 Then
                                        nb_rows = InsertionRelanceSansOperation(Fichier.Value)
                                        If nb_rows > 0 Then
                                            ' A file queued without a configured operation moves
                                            ' on to the next file instead of leaving the sub.
                                            Continue For
                                        End If
                                    End If

                                    ' Failures here are handled per file. A file with no operation
                                    ' is only reported and the loop continues. Several operations
                                    ' in TSS or service mode cannot be settled without a user, so
                                    ' they are reported and the shutdown routine is called.
                                    Select Case nb_rows
                                        Case 0
                                            If General.GMode_Depuis_TSS Or General.GMode_Service Then
                                                TurboDLL.General.AddEntreeRapport(TurboDLL.General.Traduire("Aucune opération n'a été trouvée pour le fichier") & " " & Fichier.Value, Nothing, True, False, False)
                                            Else
                                                XtraMessageBox.Show("Aucune opération n'a été trouvée pour le fichier " & Fichier.Value, "Télétransmission")
                                            End If
                                        Case 1
                                            Dim dataRow As DataRow = DataTableOperation.Rows(0)
                                            Dim crInsert As Integer = InsertionRelance(dataRow)
                                            If crInsert = 0 Then
                                                If General.GMode_Depuis_TSS Or General.GMode_Service Then
                                                    TurboDLL.General.AddEntreeRapport(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"), Nothing, True, False, False)
                                                Else
                                                    XtraMessageBox.Show(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"), "Télétransmission")
                                                End If
                                                General.FermetureProgramme(0)
                                            End If
                                        Case Is > 1
                                            If General.GMode_Depuis_TSS Or General.GMode_Service Then
                                                TurboDLL.General.AddEntreeRapport(TurboDLL.General.Traduire("Il existe plusieurs opérations qui envoient le fichier") & " " & Fichier.Value & TurboDLL.General.Traduire(". L'envoi en automatique est impossible"), Nothing, True, False, False)
                                                General.FermetureProgramme(0)
                                            Else

                                                Dim nom_fichier As String = Fichier.Value
                                                Dim message As String = TurboDLL.General.Traduire("Il existe plusieurs opérations qui envoient le fichier") & " " & nom_fichier
                                                Dim Frm = New FrmChoixOperationFichier(DataTableOperation, message)
                                                Dim rslt As DialogResult = Frm.ShowDialog()
                                                If (rslt = Windows.Forms.DialogResult.Cancel) OrElse (rslt = Windows.Forms.DialogResult.Abort) OrElse (rslt = Windows.Forms.DialogResult.Ignore) Then
                                                    ' Cancelling the choice here leaves
                                                    ' Initialisation_Relance entirely, so the files
                                                    ' still left in the list are not queued.
                                                    Exit Sub
                                                End If
                                                Dim ID_Operation As Integer = CInt(Frm.Tag)
                                                reqMOPE = "SELECT * FROM OPERATION WHERE ID_OPERATION =" & ID_Operation & ";"
                                                DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqMOPE, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                                DataTableOperation.Rows(0).Item("NOM_FICHIER") = Fichier.Value
                                                Dim dataRow As DataRow = DataTableOperation.Rows(0)
                                                Dim crInsert As Integer = InsertionRelance(dataRow)
                                                If crInsert = 0 Then
                                                    XtraMessageBox.Show(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"), "Télétransmission")
                                                    General.FermetureProgramme(0)
                                                End If
                                            End If

                                    End Select
                                Else
                                    ' Same bank-code tie-break as in "ope". When it does not give
                                    ' a single row, TSS runs report and call the shutdown routine.
                                    ' Interactive runs ask the user, and any answer other than OK
                                    ' skips only this file through Continue For.
                                    If nb_rows > 1 Then
                                        Dim Code_Banque_Remise As String = Communication.Detection_Code_Banque_Remise(Fichier.Value)
                                        'Écriture de la requête
                                        reqMOPE = "SELECT OPERATION.ID_SERVEUR AS ID_SERVEUR, SERVEUR.TYPE_SERVEUR as Type_Serveur, * FROM OPERATION, SERVEUR WHERE NOM_FICHIER ='" & Replace(Fichier.Value, "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.CODE_BANQUE = '" & Replace(Code_Banque_Remise, "'", "''") & "';"

                                        Dim DataTableOperationTemp As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqMOPE, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                        nb_rows = DataTableOperationTemp.Rows.Count
                                        If nb_rows = 1 Then
                                            Dim DataRow As DataRow = DataTableOperationTemp.Rows(0)
                                            Dim cr_insert As Integer = InsertionRelance(DataRow)
                                            If (cr_insert = 0) Then
                                                If General.GMode_Depuis_TSS Then
                                                    TurboDLL.General.AddEntreeRapport(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"), Nothing, True, False, False)
                                                Else
                                                    XtraMessageBox.Show(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"), "Télétransmission")
                                                End If
                                                General.FermetureProgramme(0)
                                            End If
                                        ElseIf nb_rows <> 1 Then
                                            If General.GMode_Depuis_TSS Then
                                                TurboDLL.General.AddEntreeRapport(TurboDLL.General.Traduire("Il existe plusieurs opérations qui envoient le fichier") & " " & Fichier.Value & TurboDLL.General.Traduire(". L'envoi en automatique est impossible"), Nothing, True, False, False)
                                                General.FermetureProgramme(0)
                                            Else
                                                Dim nom_fichier As String = CStr(DataTableOperation.Rows(0).Item("NOM_FICHIER"))
                                                Dim message As String = TurboDLL.General.Traduire("Il existe plusieurs opérations qui envoient le fichier") & " " & nom_fichier

                                                'Demande quelle opération doit être utilisée
                                                Dim Frm = New FrmChoixOperationFichier(DataTableOperation, message)
                                                Dim rslt As DialogResult = Frm.ShowDialog()
                                                If rslt = Windows.Forms.DialogResult.OK Then
                                                    Dim ID_Operation As Integer = CInt(Frm.Tag)
                                                    reqMOPE = "SELECT * FROM OPERATION WHERE ID_OPERATION =" & ID_Operation & ";"
                                                    DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqMOPE, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                                    DataTableOperation.Rows(0).Item("NOM_FICHIER") = Fichier.Value
                                                    Dim DataRow As DataRow = DataTableOperation.Rows(0)
                                                    Dim cr_insert As Integer = InsertionRelance(DataRow)
                                                    If (cr_insert = 0) Then
                                                        XtraMessageBox.Show(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"), "Télétransmission")
                                                        General.FermetureProgramme(0)
                                                    End If
                                                Else
                                                    Continue For
                                                End If
                                            End If
                                        End If
                                    Else
                                        Dim DataRow As DataRow = DataTableOperation.Rows(0)
                                        Dim cr_insert As Integer = InsertionRelance(DataRow)
                                        If (cr_insert = 0) Then
                                            If General.GMode_Depuis_TSS Or General.GMode_Service Then
                                                TurboDLL.General.AddEntreeRapport(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"), Nothing, True, False, False)
                                            Else
                                                XtraMessageBox.Show(TurboDLL.General.Traduire("Erreur lors de l'initialisation de la table relance"), "Télétransmission")

                                            End If
                                            General.FermetureProgramme(0)
                                        End If
                                    End If
                                End If

                            Next
                        Else
                            ' Without a file list, the operations attached to scenario -1 are
                            ' used. For each one whose file name is shared by several operations,
                            ' SCE_OPE is repointed in place: to the single operation on the file's
                            ' bank-code server when there is one, otherwise to the operation the
                            ' user picks.
                            Dim req As String = "SELECT OPERATION.* FROM SCE_OPE, OPERATION WHERE SCE_OPE.ID_SCENARIO =-1 AND OPERATION.ID_OPERATION = SCE_OPE.ID_OPERATION"
                            Dim DataTableOperation As DataTable
                            DataTableOperation = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                            For j As Integer = 0 To DataTableOperation.Rows.Count - 1
                                req = "SELECT OPERATION.*, OPERATION.NOM_OPERATION + ' - ' + SERVEUR.NOM_SERVEUR AS NOM_COMPLET FROM OPERATION, SERVEUR WHERE OPERATION.NOM_FICHIER = '" &
                                      Replace(DataTableOperation.Rows(j).Item("NOM_FICHIER").ToString, "'", "''") & "' AND " &
                                      "OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR"

                                Dim DataTableFichier As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                ' Only file names shared by more than one operation need
                                ' resolving. An operation that is the sole sender of its file
                                ' stays linked as it is.
                                If DataTableFichier.Rows.Count > 1 Then
                                    Dim FileName = CStr(DataTableOperation.Rows(j).Item("NOM_FICHIER"))
                                    Dim Code_Banque_Remise = Communication.Detection_Code_Banque_Remise(FileName)
                                    ' The file name comes from the operation row itself, so the
                                    ' bank code is read from the configured path.
                                    req = "SELECT OPERATION.ID_SERVEUR AS ID_SERVEUR, * FROM OPERATION, SERVEUR WHERE NOM_FICHIER ='" & Replace(FileName, "'", "''") & "' AND OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.CODE_BANQUE = '" & Replace(Code_Banque_Remise, "'", "''") & "';"
                                    Dim DataTableFichierBanque As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                    Dim IDNB_rows As Integer = DataTableFichierBanque.Rows.Count
                                    ' Zero or several bank-code matches both mean the code cannot
                                    ' decide, so the dialog lists every operation that sends the
                                    ' file.
                                    If IDNB_rows = 0 Or IDNB_rows > 1 Then
                                        Dim message As String = TurboDLL.General.Traduire("Il existe plusieurs opérations qui envoient le fichier") & " " & FileName
                                        Dim Frm = New FrmChoixOperationFichier(DataTableFichier, message)
                                        Dim rslt As DialogResult = Frm.ShowDialog()
                                        If (rslt = Windows.Forms.DialogResult.Cancel) OrElse (rslt = Windows.Forms.DialogResult.Abort) OrElse (rslt = Windows.Forms.DialogResult.Ignore) Then
                                            Exit Sub
                                        End If
                                        Dim ID_Operation As Integer = CInt(Frm.Tag)
                                        ' The UPDATE goes through
                                        ' TurboDLL.BaseDeDonnees.ExecuterRequete when the
                                        ' transmission database name is listed in glstBddSql, and
                                        ' through General.ExecuterRequete otherwise. Every write
                                        ' in this file makes the same choice.
                                        req = "UPDATE SCE_OPE SET ID_OPERATION = " & ID_Operation &
                                            " WHERE ID_SCENARIO = -1 AND ID_OPERATION = " & DataTableOperation.Rows(j).Item("ID_OPERATION")
                                        If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
                                            TurboDLL.BaseDeDonnees.ExecuterRequete(req, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
                                        Else
                                            General.ExecuterRequete(req, "")
                                        End If
                                    ElseIf IDNB_rows = 1 Then

                                        req = "UPDATE SCE_OPE SET ID_OPERATION = " & DataTableFichierBanque.Rows(0).Item("ID_OPERATION") & " WHERE " &
                                              "ID_SCENARIO = -1 AND " &
                                              "ID_OPERATION = " & DataTableOperation.Rows(j).Item("ID_OPERATION")
                                        If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
                                            TurboDLL.BaseDeDonnees.ExecuterRequete(req, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
                                        Else
                                            General.ExecuterRequete(req, "")
                                        End If

                                    End If
                                End If
                            Next

                            ' After the repointing, scenario -1 is reloaded into the shared
                            ' DataTableSce_Ope, so the selection form and the insertion loop see
                            ' the updated operation ids.
                            Dim reqScenario As String = "SELECT SCE_OPE.* FROM SCE_OPE WHERE SCE_OPE.ID_SCENARIO =-1"
                            DataTableSce_Ope = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqScenario, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                            Dim nb_rows = DataTableSce_Ope.Rows.Count
                            If nb_rows > 0 Then
                                ' In this path the selection form is shown whatever the mode,
                                ' unlike the "sce" branch, which bypasses it in service mode.
                                Dim FrmSelecOpe = New FrmSelectionOperation
                                FrmSelecOpe.ShowDialog()

                                If FrmSelecOpe.DialogResult = DialogResult.OK Then
                                    'Mod code scenario
                                    'Si une opération du scénario n'est pas associé au scénario trouvé : génération de messages d'erreur
                                    'Dans ce cas, le programme se ferme
                                    '_______________________________________________________________________________________________
                                    nb_rows = DataTableSce_Ope.Rows.Count
                                    For i As Integer = 0 To nb_rows - 1
                                        Dim reqOperation As String = "SELECT * FROM OPERATION WHERE ID_Operation =" & DataTableSce_Ope.Rows(i)("ID_Operation") & ""
                                        Dim DataTableOperationSce As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(reqOperation, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                                        Dim DataRow As DataRow = DataTableOperationSce.Rows(0)
                                        Dim cr_insert As Integer = InsertionRelance(DataRow)
                                        If cr_insert = 0 Then
                                            XtraMessageBox.Show(TurboDLL.General.Traduire("Problème lors de l'initialisation de la table Relance"), "Télétransmission")
                                            General.FermetureProgramme(0)
                                        End If
                                    Next
                                    '___________________________________________________________________________________
                                Else
                                    General.FermetureProgramme(0)
                                End If
                            Else
                                XtraMessageBox.Show(TurboDLL.General.Traduire("Aucun élément n'a été trouvé dans le scénario 'Tout Envoyer'"), "Télétransmission")
                                General.FermetureProgramme(0)
                            End If
                        End If
                    Catch ex As Exception
                        ' Errors inside the MOPE branch are reported here and also lead to the
                        ' shutdown call. The outer handler only reports.
                        If General.GMode_Depuis_TSS Then
                            TurboDLL.General.AddEntreeRapport(TurboDLL.General.Traduire("Initialisation de la Table Relance : ") & ex.Message, Nothing, False, True, False)
                        Else
                            XtraMessageBox.Show(TurboDLL.General.Traduire("Initialisation de la Table Relance : ") & ex.Message, "Télétransmission")
                        End If
                        General.FermetureProgramme(0)
                    End Try

                Case "ebi"
                    Dim OperationEbics As New Relance
                    ' Element is a ";"-separated list of key=value pairs such as
                    ' "ordertype=HEV;URL=u;HostId=H1;server_name=S1;Profil_ebics=P". Each pair is
                    ' tested for every key by substring. Split(…)(1) keeps only the text between
                    ' the first and second "=", so a value containing "=" is cut there. A key
                    ' given twice keeps its last value.
                    Dim txt() As String = Split(Element, ";")
                    For Each ch1 As String In txt
                        If Not InStr(ch1, "ordertype=") = 0 Then
                            OperationEbics.Order_type = Split(ch1, "=")(1)
                        End If
                        If Not InStr(ch1, "URL=") = 0 Then
                            OperationEbics.URL_EBICS = Split(ch1, "=")(1)
                        End If
                        If Not InStr(ch1, "Profil_ebics=") = 0 Then
                            OperationEbics.Profil_ebics = Split(ch1, "=")(1)
                        End If
                        If Not InStr(ch1, "HostId=") = 0 Then
                            OperationEbics.HostId = Split(ch1, "=")(1)
                        End If
                        If Not InStr(ch1, "server_name=") = 0 Then
                            OperationEbics.Nom_serveur = Split(ch1, "=")(1)
                        End If
                    Next

                    ' INITIALISATION queues two rows from the same object in a fixed order, INI
                    ' first and then HIA. Only Order_type and Nom_Operation change between the two
                    ' inserts.
                    If OperationEbics.Order_type = "INITIALISATION" Then
                        ' ON ENVOIT D'ABORD LA LETTRE D'INTENTION CAR PAS BESOIN DE CONTROLE
                        GblnAssistantInitialisation_EBICS = True
                        OperationEbics.Order_type = "INI"
                        OperationEbics.Nom_Operation = TurboDLL.General.Traduire("Envoi Certificat de signature (") & OperationEbics.Order_type & ")"
                        Insertion_Relance_Ebics(OperationEbics)

                        OperationEbics.Order_type = "HIA"
                        OperationEbics.Nom_Operation = TurboDLL.General.Traduire("Envoi Certificat Auth/Chiffrement (") & OperationEbics.Order_type & ")"
                        Insertion_Relance_Ebics(OperationEbics)

                    ElseIf OperationEbics.Order_type = "HEV" Then

                        ' HEV gets a connection-test label. Any other order type is queued under
                        ' "Key Management " followed by the type, for example "Key Management
                        ' HPB".
                        OperationEbics.Nom_Operation = TurboDLL.General.Traduire("Test de connexion sur le serveur (") & OperationEbics.Order_type & ")"
                        Insertion_Relance_Ebics(OperationEbics)

                    Else
                        OperationEbics.Nom_Operation = "Key Management " & OperationEbics.Order_type
                        Insertion_Relance_Ebics(OperationEbics)
                    End If

                ' An unrecognised type, including an empty one, shows the missing-parameter
                ' message and calls the shutdown routine.
                Case Else
                    XtraMessageBox.Show(TurboDLL.General.Traduire("Pas de paramètre spécifié pour le lancement de l'opération/du scénario"), "Télétransmission")
                    General.FermetureProgramme(0)
            End Select
        Catch ex As Exception
            If General.GMode_Depuis_TSS Then
                TurboDLL.General.AddEntreeRapport(TurboDLL.General.Traduire("Initialisation de la Table Relance : ") & ex.Message, Nothing, False, True, False)
            Else
                XtraMessageBox.Show(TurboDLL.General.Traduire("Initialisation de la Table Relance : ") & ex.Message, "Télétransmission")
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Turns one OPERATION row into RELANCE rows and returns what the executor reports. The result
    ''' is 0 when nothing was written, including after an exception (whose handler also calls the
    ''' shutdown routine), and 1 when this method chose not to insert. The DataRow is taken ByRef
    ''' and BoucleInsertionRelance rewrites its Nom_Fichier column, so the caller's row may come
    ''' back changed.
    ''' </summary>
    Public Function InsertionRelance(ByRef DataRow As DataRow) As Integer

        ' The default 0 is what callers see when an exception is caught before any assignment.
        InsertionRelance = 0
        Try
            'Insertion
            Dim Acces As New Relance(DataRow)
            ' Building the Relance already runs the server-type lookups; a missing detail row
            ' throws there and is caught by this method's handler.
            With Acces
                ' O aura la plage horaire (PLAGE_HORAIRE) à < oui>, si télétransmission pendant les heures de traitement bancaires
                If InStr(.Nom_fichier, "*") <> 0 Or InStr(.Nom_fichier, "?") <> 0 Then
                    ' A name containing * or ? is a mask. BoucleInsertionRelance expands it and
                    ' calls back into this method once per concrete file, and its file count
                    ' becomes the return value.
                    InsertionRelance = BoucleInsertionRelance(DataRow)
                Else
                    ' The time-window check applies only when PLAGE_HORAIRE is "oui" and the run
                    ' is not in service mode.
                    If LCase(.PLAGE_HORAIRE) = "oui" Then
                        If Not General.GMode_Service Then
                            ' Format "t" keeps the short time and CDate turns it back into a time
                            ' of day, so only times are compared, never dates. Both bounds are
                            ' exclusive: with a window of 08:00–18:00, the times 07:59 and 18:00
                            ' both prompt, while 12:00 passes.
                            Dim debut As Date = CDate(Format(.Heure_Debut, "t"))
                            Dim fin As Date = CDate(Format(.Heure_fin, "t"))
                            Dim actuel As Date = CDate(Format(Now, "t"))
                            If (actuel > debut And actuel < fin) = False Then
                                Dim result As MsgBoxResult = CType(XtraMessageBox.Show("La connexion pour l'opération " & .Nom_Operation & " n'est autorisée qu'entre " & debut & " et " & fin & "." & vbCrLf & "Souhaitez-vous malgré tout effectuer la connexion ?", "Télétransmission", MessageBoxButtons.YesNo), MsgBoxResult)
                                If result = MsgBoxResult.No Then
                                    General.FermetureProgramme(0)
                                End If
                            End If
                        End If
                    End If

                    'traitement du nom du fichier pour le traitement des dates de séquence
                    Try
                        ' Traitement_Nom_Fichier receives the sequence as an integer. A failure,
                        ' such as a non-numeric SEQUENCE making CInt throw, keeps the name
                        ' unchanged and is logged only in service mode.
                        .Nom_fichier = Communication.Traitement_Nom_Fichier(.Nom_fichier, CInt(.SEQUENCE))
                    Catch ex As Exception
                        If General.GMode_Service Then
                            TurboDLL.GestionLogs.Ecrit_Log_Exception(TurboDLL.General.Traduire("Erreur lors du traitement du nom du fichier :") & " " & ex.Message & ex.StackTrace)
                        End If
                    End Try

                    ' An "A" transfer sends a file, which must exist and be accepted by
                    ' TSS.isFluxEnvoyable. Each failed check calls the shutdown routine; in
                    ' service mode an exception log entry is written instead of showing a message.
                    If .Sens_transfert = "A" Then
                        If Not IO.File.Exists(.Nom_fichier) Then
                            If General.GMode_Service Then
                                TurboDLL.GestionLogs.Ecrit_Log_Exception(TurboDLL.General.Traduire("Le fichier") & " " & .Nom_fichier & " " & TurboDLL.General.Traduire("n'a pas été trouvé. La communication va se terminer."))
                                General.FermetureProgramme(0)
                            Else
                                XtraMessageBox.Show(TurboDLL.General.Traduire("Le fichier") & " " & .Nom_fichier & " " & TurboDLL.General.Traduire("n'a pas été trouvé. La communication va se terminer."), "Télétransmission")
                                General.FermetureProgramme(0)
                            End If
                        End If
                        If Not TSS.isFluxEnvoyable(.Nom_fichier) Then
                            If General.GMode_Service Then
                                TurboDLL.GestionLogs.Ecrit_Log_Exception(TurboDLL.General.Traduire("Le fichier") & " " & .Nom_fichier & " " & TurboDLL.General.Traduire("n'a pas été validé. La communication va se terminer."))
                                General.FermetureProgramme(0)
                            Else
                                XtraMessageBox.Show(TurboDLL.General.Traduire("Le fichier") & " " & .Nom_fichier & " " & TurboDLL.General.Traduire("n'a pas été validé. La communication va se terminer."), "Télétransmission")
                                General.FermetureProgramme(0)
                            End If
                        End If
                        If Not Communication.isXML(.Nom_fichier) Then
                            Dim Fichier_Ope As New TurboDLL.CLSContenuFichier(.Nom_fichier, False, True, False)
                        End If

                    End If


                    ' An "R" transfer receives into a file, so only its folder has to exist
                    ' beforehand.
                    If .Sens_transfert = "R" Then
                        If Not IO.Directory.Exists(IO.Path.GetDirectoryName(.Nom_fichier)) Then
                            If General.GMode_Service Then
                                TurboDLL.GestionLogs.Ecrit_Log_Exception(TurboDLL.General.Traduire("Le répertoire") & " " & IO.Path.GetDirectoryName(.Nom_fichier) & " " & TurboDLL.General.Traduire("n'existe pas. La communication va se terminer."))
                                General.FermetureProgramme(0)
                            Else
                                XtraMessageBox.Show(TurboDLL.General.Traduire("Le répertoire") & " " & IO.Path.GetDirectoryName(.Nom_fichier) & " " & TurboDLL.General.Traduire("n'existe pas. La communication va se terminer."), "Télétransmission")
                                General.FermetureProgramme(0)
                            End If
                        End If
                    End If

                    ' Dir returns "" when nothing matches, so this tests whether the receive
                    ' target already exists. Service mode deletes it and returns 1 if the delete
                    ' fails. Interactive mode asks, and refusing returns 1 without queuing the
                    ' transfer.
                    If .Sens_transfert = "R" And Dir(.Nom_fichier) <> "" Then

                        If General.GMode_Service Then
                            TurboDLL.GestionLogs.Ecrit_Log_Exception("Le fichier " & .Nom_fichier & " existe déjà, suppression du fichier existant")
                            Try
                                Kill(.Nom_fichier)
                            Catch e As Exception
                                TurboDLL.GestionLogs.Ecrit_Log_Exception("Impossible de supprimer le fichier existant : " & e.Message & e.StackTrace)
                                InsertionRelance = 1
                                Exit Function
                            End Try
                        Else
                            Dim Msg As MsgBoxResult = CType(XtraMessageBox.Show("Le fichier " & .Nom_fichier & " existe déjà." & vbCrLf & "Voulez-vous le supprimer ?", "Relevé déjà existant", MessageBoxButtons.YesNo), MsgBoxResult)
                            If Msg = MsgBoxResult.Yes Then
                                Kill(.Nom_fichier)
                            Else
                                InsertionRelance = 1
                                Exit Function
                            End If
                        End If
                    End If

                    'Avant d'insert le fichier on vérifie que le fichier est pas déjà en envoi
                    If General.IsFichierDejaEnEnvoi(.Nom_fichier, General.gintIDEXE) = False Then
                        ' The insert happens only when IsFichierDejaEnEnvoi, given the current
                        ' gintIDEXE, reports that the file is not already being sent. The
                        ' SQL-listed path formats the timestamp with SQLFormaterDate, the other
                        ' path with FormaterDate(Now, True). Text values go through TexteSql, and
                        ' IDEXE ties the row to this run for the later OK updates.
                        If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
                            Dim strReq As String = "INSERT INTO RELANCE ( Nom_Serveur, NOM_OPERATION, CARTE_PARAM, TRAME, RANG, PLAGE_HORAIRE, SEQUENCE, SENS_TRANSFERT, TYPE_SERVEUR, TAILLE, NOM_FICHIER, NO_TRANSPAC, DATA_COMPL, URL_EBICS, HOSTID, SERVER_COUNTRY, ORDERTYPE, PARAMETERS_EBICS, FILE_FORMAT, PROFIL, TIMESTAMP_EXE, IDEXE ) VALUES ( '" & TexteSql(.Nom_serveur) & "', '" & TexteSql(.Nom_Operation) & "', '" & TexteSql(.Carte_param) & "', '" & TexteSql(.Trame) & "', '" & TexteSql(.Rang) & "', '" & TexteSql(.PLAGE_HORAIRE) & "', '" & TexteSql(.SEQUENCE) & "', '" & TexteSql(.Sens_transfert) & "', '" & TexteSql(.Type_Serveur) & "', '" & TexteSql(.Taille) & "', '" & TexteSql(.Nom_fichier) & "', '" & TexteSql(.Numero_Transpac) & "', '" & TexteSql(.Donnees_Complementaires) & "', '" & TexteSql(.URL_EBICS) & "', '" & TexteSql(.HostId) & "', '" & TexteSql(.Server_Country) & "', '" & TexteSql(.Order_type) & "', '" & TexteSql(.Parameters) & "', '" & TexteSql(.File_Format) & "', '" & General.GProfil & "'," & TurboDLL.General.SQLFormaterDate(Now) & "," & General.gintIDEXE & ");"
                            InsertionRelance = TurboDLL.BaseDeDonnees.ExecuterRequete(strReq, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
                        Else
                            Dim strReq As String = "INSERT INTO RELANCE ( Nom_Serveur, NOM_OPERATION, CARTE_PARAM, TRAME, RANG, PLAGE_HORAIRE, SEQUENCE, SENS_TRANSFERT, TYPE_SERVEUR, TAILLE, NOM_FICHIER, NO_TRANSPAC, DATA_COMPL, URL_EBICS, HOSTID, SERVER_COUNTRY, ORDERTYPE, PARAMETERS_EBICS, FILE_FORMAT, PROFIL, TIMESTAMP_EXE, IDEXE ) VALUES ( '" & TexteSql(.Nom_serveur) & "', '" & TexteSql(.Nom_Operation) & "', '" & TexteSql(.Carte_param) & "', '" & TexteSql(.Trame) & "', '" & TexteSql(.Rang) & "', '" & TexteSql(.PLAGE_HORAIRE) & "', '" & TexteSql(.SEQUENCE) & "', '" & TexteSql(.Sens_transfert) & "', '" & TexteSql(.Type_Serveur) & "', '" & TexteSql(.Taille) & "', '" & TexteSql(.Nom_fichier) & "', '" & TexteSql(.Numero_Transpac) & "', '" & TexteSql(.Donnees_Complementaires) & "', '" & TexteSql(.URL_EBICS) & "', '" & TexteSql(.HostId) & "', '" & TexteSql(.Server_Country) & "', '" & TexteSql(.Order_type) & "', '" & TexteSql(.Parameters) & "', '" & TexteSql(.File_Format) & "', '" & General.GProfil & "'," & TurboDLL.General.FormaterDate(Now, True) & "," & General.gintIDEXE & ");"
                            InsertionRelance = General.ExecuterRequete(strReq, "")
                        End If

                    Else
                        ' The conflict notice depends on the context. With no communication form,
                        ' a background thread gets a plain MsgBox and a foreground thread an
                        ' XtraMessageBox; otherwise a modal box is raised through
                        ' FrmDialogCommunication, polled every 100 ms until gBlnAttenteForm
                        ' clears. Service mode only logs. The result is 1, so callers do not treat
                        ' the conflict as an insertion error.
                        If Not General.GMode_Service Then
                            If General.FrmDialogCommunication Is Nothing Then
                                If System.Threading.Thread.CurrentThread.IsBackground Then
                                    If General.GMode_Service Then
                                        TurboDLL.GestionLogs.Ecrit_Log_Exception(TurboDLL.General.Traduire("Fichier") & " " & IO.Path.GetFileName(.Nom_fichier) & " déjà en cours d'envoi par un autre utilisateur.")
                                    Else
                                        MsgBox(TurboDLL.General.Traduire("Fichier") & " " & IO.Path.GetFileName(.Nom_fichier) & " " & TurboDLL.General.Traduire("déjà en cours d'envoi par un autre utilisateur."), , TurboDLL.General.Traduire("Télétransmission : Conflit d'envoi"))
                                    End If
                                Else
                                    XtraMessageBox.Show(TurboDLL.General.Traduire("Fichier") & " " & IO.Path.GetFileName(.Nom_fichier) & " " & TurboDLL.General.Traduire("déjà en cours de traitement par un autre utilisateur."), TurboDLL.General.Traduire("Télétransmission : Conflit d'envoi"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                            Else
                                If General.GMode_Service Then
                                    TurboDLL.GestionLogs.Ecrit_Log_Exception(TurboDLL.General.Traduire("Fichier") & " " & IO.Path.GetFileName(.Nom_fichier) & " " & TurboDLL.General.Traduire("déjà en cours de traitement par un autre utilisateur."))
                                Else
                                    Dim dialog As New ClsModalMsgBox(TurboDLL.General.Traduire("Fichier") & " " & IO.Path.GetFileName(.Nom_fichier) & " " & TurboDLL.General.Traduire("déjà en cours de traitement par un autre utilisateur."), CStr(DialogResult.None), CType(MessageBoxIcon.Warning, MessageBoxButtons), MessageBoxIcon.Warning)

                                    General.FrmDialogCommunication.ShowModalMsgBoxDialog(dialog)
                                    While General.FrmDialogCommunication.gBlnAttenteForm
                                        System.Threading.Thread.Sleep(100)
                                    End While
                                End If
                            End If
                        Else
                            TurboDLL.GestionLogs.Ecrit_Log_Exception("Fichier " & IO.Path.GetFileName(.Nom_fichier) & " déjà en cours de traitement par un autre utilisateur.")
                        End If
                        InsertionRelance = 1
                        Exit Function

                    End If

                End If

            End With
        Catch ex As Exception
            If Not General.GMode_Service Then
                XtraMessageBox.Show("Problème lors de la création de la liste des opérations." & vbCrLf & "Message d'erreur : " & ex.Message & ex.StackTrace, "Télétransmission")
            Else
                TurboDLL.GestionLogs.Ecrit_Log_Exception("Problème lors de la création de la liste des opérations." & vbCrLf & "Message d'erreur : " & ex.Message & ex.StackTrace)
            End If
            General.FermetureProgramme(0)
        End Try
    End Function
    ''' <summary>
    ''' Queues a file that has no configured operation, using only what the Relance(String)
    ''' constructor can infer from the file content and bank code. Returns 0 when nothing could be
    ''' inferred or the file is already being sent, which sends callers on to their no-operation
    ''' handling; otherwise returns the executor's result.
    ''' </summary>
    Public Function InsertionRelanceSansOperation(ByVal Nom_Fichier As String) As Integer

        InsertionRelanceSansOperation = 0
        Try
            'Insertion
            Dim Acces As New Relance(Nom_Fichier)
            ' The string constructor sets File_Format last and returns early on every failure,
            ' leaving it Nothing. In VB, Nothing = "" is True, so this single test covers every
            ' failed inference.
            If Acces.File_Format = "" Then
                Exit Function
            End If
            With Acces
                .Nom_fichier = Nom_Fichier

                ' Rows built here always have direction "A", so the send checks run. The file must
                ' exist (the message is shown whatever the mode) and must pass
                ' TSS.isFluxEnvoyable; in service mode a log entry replaces the message.
                If .Sens_transfert = "A" Then
                    If Not IO.File.Exists(.Nom_fichier) Then
                        XtraMessageBox.Show("Le fichier " & .Nom_fichier & " n'a pas été trouvé. La communication va se terminer.", "Télétransmission")
                        General.FermetureProgramme(0)
                    End If
                    If Not TSS.isFluxEnvoyable(.Nom_fichier) Then
                        If Not General.GMode_Service Then
                            XtraMessageBox.Show("Le fichier " & .Nom_fichier & " n'a pas été validé. La communication va se terminer.", "Télétransmission")
                        Else
                            TurboDLL.GestionLogs.GestionLog.InsertLog("Teletransmission", TurboDLL.GestionLogs.CodeActionLog.LogDebug, TurboDLL.GestionLogs.TypeElementLog.Aucun, "", True, Nothing, True, Nothing, Nothing, "Télétransmission en mode service : Le fichier " & .Nom_fichier & " n'a pas été validé. La communication va se terminer.", True, Nothing, Nothing)
                        End If
                        General.FermetureProgramme(0)
                    End If
                    If Not Communication.isXML(.Nom_fichier) Then
                        Dim Fichier_Ope As New TurboDLL.CLSContenuFichier(.Nom_fichier, False, True, False)
                    End If
                End If


                ' Same in-progress guard and INSERT as InsertionRelance, but the conflict branch
                ' leaves the return value at 0.
                If General.IsFichierDejaEnEnvoi(.Nom_fichier, General.gintIDEXE) = False Then
                    If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
                        Dim strReq As String = "INSERT INTO RELANCE ( Nom_Serveur, NOM_OPERATION, CARTE_PARAM, TRAME, RANG, PLAGE_HORAIRE, SEQUENCE, SENS_TRANSFERT, TYPE_SERVEUR, TAILLE, NOM_FICHIER, NO_TRANSPAC, DATA_COMPL, URL_EBICS, HOSTID, SERVER_COUNTRY, ORDERTYPE, PARAMETERS_EBICS, FILE_FORMAT, PROFIL, TIMESTAMP_EXE, IDEXE ) VALUES ( '" & TexteSql(.Nom_serveur) & "', '" & TexteSql(.Nom_Operation) & "', '" & TexteSql(.Carte_param) & "', '" & TexteSql(.Trame) & "', '" & TexteSql(.Rang) & "', '" & TexteSql(.PLAGE_HORAIRE) & "', '" & TexteSql(.SEQUENCE) & "', '" & TexteSql(.Sens_transfert) & "', '" & TexteSql(.Type_Serveur) & "', '" & TexteSql(.Taille) & "', '" & TexteSql(.Nom_fichier) & "', '" & TexteSql(.Numero_Transpac) & "', '" & TexteSql(.Donnees_Complementaires) & "', '" & TexteSql(.URL_EBICS) & "', '" & TexteSql(.HostId) & "', '" & TexteSql(.Server_Country) & "', '" & TexteSql(.Order_type) & "', '" & TexteSql(.Parameters) & "', '" & TexteSql(.File_Format) & "', '" & General.GProfil & "'," & TurboDLL.General.SQLFormaterDate(Now) & "," & General.gintIDEXE & ");"
                        InsertionRelanceSansOperation = TurboDLL.BaseDeDonnees.ExecuterRequete(strReq, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
                    Else
                        Dim strReq As String = "INSERT INTO RELANCE ( Nom_Serveur, NOM_OPERATION, CARTE_PARAM, TRAME, RANG, PLAGE_HORAIRE, SEQUENCE, SENS_TRANSFERT, TYPE_SERVEUR, TAILLE, NOM_FICHIER, NO_TRANSPAC, DATA_COMPL, URL_EBICS, HOSTID, SERVER_COUNTRY, ORDERTYPE, PARAMETERS_EBICS, FILE_FORMAT, PROFIL, TIMESTAMP_EXE, IDEXE ) VALUES ( '" & TexteSql(.Nom_serveur) & "', '" & TexteSql(.Nom_Operation) & "', '" & TexteSql(.Carte_param) & "', '" & TexteSql(.Trame) & "', '" & TexteSql(.Rang) & "', '" & TexteSql(.PLAGE_HORAIRE) & "', '" & TexteSql(.SEQUENCE) & "', '" & TexteSql(.Sens_transfert) & "', '" & TexteSql(.Type_Serveur) & "', '" & TexteSql(.Taille) & "', '" & TexteSql(.Nom_fichier) & "', '" & TexteSql(.Numero_Transpac) & "', '" & TexteSql(.Donnees_Complementaires) & "', '" & TexteSql(.URL_EBICS) & "', '" & TexteSql(.HostId) & "', '" & TexteSql(.Server_Country) & "', '" & TexteSql(.Order_type) & "', '" & TexteSql(.Parameters) & "', '" & TexteSql(.File_Format) & "', '" & General.GProfil & "'," & TurboDLL.General.FormaterDate(Now, True) & "," & General.gintIDEXE & ");"
                        InsertionRelanceSansOperation = General.ExecuterRequete(strReq, "")
                    End If
                Else
                    If Not General.GMode_Service Then
                        If General.FrmDialogCommunication Is Nothing Then
                            If System.Threading.Thread.CurrentThread.IsBackground Then
                                MsgBox("Fichier " & IO.Path.GetFileName(.Nom_fichier) & " déjà en cours de traitement par un autre utilisateur.", , "Télétransmission : Conflit d'envoi")
                            Else

                                XtraMessageBox.Show("Fichier " & IO.Path.GetFileName(.Nom_fichier) & " déjà en cours d'envoi par un autre utilisateur.", "Télétransmission : Conflit d'envoi", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            End If


                        Else
                            Dim dialog As New ClsModalMsgBox("Fichier " & IO.Path.GetFileName(.Nom_fichier) & " déjà en cours de traitement par un autre utilisateur.", CStr(DialogResult.None), CType(MessageBoxIcon.Warning, MessageBoxButtons), MessageBoxIcon.Warning)

                            General.FrmDialogCommunication.ShowModalMsgBoxDialog(dialog)
                            While General.FrmDialogCommunication.gBlnAttenteForm
                                System.Threading.Thread.Sleep(100)
                            End While
                        End If
                    Else
                        TurboDLL.GestionLogs.Ecrit_Log_Exception("Fichier " & IO.Path.GetFileName(.Nom_fichier) & " déjà en cours de traitement par un autre utilisateur.")
                    End If
                End If

            End With
        Catch ex As Exception
            XtraMessageBox.Show("Problème lors de l'InsertionRelanceSansOperation." & vbCrLf & "Message d'erreur : " & ex.Message, "Télétransmission")
            General.FermetureProgramme(0)
        End Try
    End Function
    ''' <summary>
    ''' Expands the mask in the row's Nom_Fichier and queues each eligible file. Returns the number
    ''' of eligible files found; when the mask matches nothing usable this is 0, and the caller of
    ''' InsertionRelance then reports an initialisation error.
    ''' </summary>
    Public Function BoucleInsertionRelance(ByRef DataRow As DataRow) As Integer
        'Déclaration de la variable contenant la valeur du nom du fichier
        Dim NomFichier As String = CStr(DataRow.Item("Nom_Fichier"))
        Dim NBI As Integer = 0
        ' Dir keeps its search state in the VB runtime between calls. The whole folder is
        ' therefore listed first, and InsertionRelance, which itself calls Dir for receive
        ' targets, runs only after the listing is finished.
        Dim NomFichierInsert As String = Dir(NomFichier, FileAttribute.Normal)
        Dim NomFichierArray(1) As String
        Dim NomFichierListe As String = ""
        Do
            If NomFichierInsert = "" Then
                Exit Do
            Else
                ' .bak files (in any case) and files rejected by
                ' General.isLectureFichierAuthorisee are left out and do not count in NBI.
                If LCase(System.IO.Path.GetExtension(NomFichierInsert)) = ".bak" Then
                    'Ne pas insérer les fichiers .bak
                ElseIf General.isLectureFichierAuthorisee(Path.Combine(Path.GetDirectoryName(NomFichier), NomFichierInsert)) = False Then
                    'Ne pas insérer les fichiers dont la lecture n'est pas autorisée
                Else
                    ' The array starts with two slots and grows by two per accepted file, so it
                    ' always has room for index NBI; only the first NBI entries are used. Example:
                    ' after three files its length is 8, and entries 0 to 2 hold the names.
                    ReDim Preserve NomFichierArray(NomFichierArray.Length + 1)
                    NomFichierArray(NBI) = NomFichierInsert
                    NBI += 1
                    NomFichierListe += " - " & NomFichierInsert & vbCrLf
                End If
                NomFichierInsert = Dir()
            End If
        Loop

        ' In automatic mode every eligible file is queued, with its path rebuilt as folder + "\" +
        ' name. The results of the inner InsertionRelance calls are not checked, and the returned
        ' count is the number of files found.
        If NBI > 0 And General.GMode_automatique Then
            For i As Integer = 0 To NBI - 1
                DataRow.Item("Nom_Fichier") = Path.GetDirectoryName(NomFichier) & "\" & NomFichierArray(i)
                InsertionRelance(DataRow)
            Next
            Return NBI
        ElseIf NBI > 0 And Not General.GMode_automatique Then
            ' Otherwise FrmSelectionFichier, given the row, lets the user choose. Its
            ' ListeFichiers entries are written to Nom_Fichier as they are, and the returned count
            ' is still the number of files found, not the number chosen. Cancel calls the shutdown
            ' routine; other results queue nothing.
            Dim Frm = New FrmSelectionFichier(DataRow)
            Select Case Frm.ShowDialog
                Case Windows.Forms.DialogResult.OK
                    'Ajout des fichiers dans la transmission.
                    For Each NFichier As String In Frm.ListeFichiers
                        DataRow.Item("Nom_Fichier") = NFichier
                        InsertionRelance(DataRow)
                    Next
                    Return NBI
                Case Windows.Forms.DialogResult.Cancel
                    General.FermetureProgramme(0)
            End Select
        End If
        Return NBI
    End Function


    ''' <summary>
    ''' Records an outcome in OK for this file's rows in the current run. Quotes in the message
    ''' become spaces rather than being doubled, so "l'envoi" is stored as "l envoi". Quotes in the
    ''' file name are doubled so it still matches NOM_FICHIER. Returns the executor's result.
    ''' </summary>
    Public Function UpdateRelance(ByVal Operation As Communication.TOperation, ByVal Message As String) As Integer
        Message = Replace(Message, "'", " ")
        Dim req As String = "UPDATE RELANCE SET OK = '" & Message & "' WHERE NOM_FICHIER ='" & Replace(Operation.Fichier, "'", "''") & "' AND IDEXE=" & General.gintIDEXE & ";"
        If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            Return TurboDLL.BaseDeDonnees.ExecuterRequete(req, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            Return General.ExecuterRequete(req, "")
        End If
    End Function

    ''' <summary>
    ''' Marks every row of this run that is still pending (OK NULL or empty) as interrupted by the
    ''' user. Rows that already have an outcome keep it.
    ''' </summary>
    Public Sub InterruptionUtilisateurRelance()
        Dim req As String = "UPDATE RELANCE SET OK = 'Interruption par l''utilisateur' WHERE (OK IS NULL OR OK = '') AND IDEXE=" & General.gintIDEXE & ";"
        Dim nb_row As Integer = 0
        If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            nb_row = TurboDLL.BaseDeDonnees.ExecuterRequete(req, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            nb_row = General.ExecuterRequete(req, "")
        End If
    End Sub

    ''' <summary>
    ''' Same as the user interruption but with a recording-problem message, applied to the rows of
    ''' this run that have no outcome yet.
    ''' </summary>
    Public Sub InterruptionAttributionRelance()
        Dim req As String = "UPDATE RELANCE SET OK = 'Problème lors de l''enregistrement' WHERE (OK IS NULL OR OK = '') AND IDEXE=" & General.gintIDEXE & ";"
        Dim nb_row As Integer = 0
        If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            nb_row = TurboDLL.BaseDeDonnees.ExecuterRequete(req, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            nb_row = General.ExecuterRequete(req, "")
        End If

    End Sub

    ''' <summary>
    ''' Makes the failed rows of this run pending again by emptying OK wherever it is not 'OK'. Rows
    ''' whose OK is NULL do not satisfy &lt;&gt; in SQL and stay NULL, which the interruption
    ''' updates already treat as pending.
    ''' </summary>
    Public Sub RAZNonOKTableRelance()
        Dim req As String = "UPDATE RELANCE SET OK = '' WHERE OK <> 'OK' AND IDEXE=" & General.gintIDEXE & ";"
        Dim nb_row As Integer = 0
        If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
            nb_row = TurboDLL.BaseDeDonnees.ExecuterRequete(req, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
        Else
            nb_row = General.ExecuterRequete(req, "")
        End If
    End Sub

    ''' <summary>
    ''' Stamps SCENARIO.Date_last_lance with the current time, asking first when the scenario has
    ''' already run today.
    ''' </summary>
    Public Sub MAJDate_Dernier_Lancement(ByVal Nom_Scenario As String)

        'mise à jour date dernier lancement
        Dim req As String = "SELECT Date_last_lance FROM SCENARIO WHERE NOM_SCENARIO ='" & Replace(Nom_Scenario, "'", "''") & "';"
        Dim DataTableScenario As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
        Dim DateLastTransmission As Date
        ' A missing scenario or a NULL date leaves DateLastTransmission at Nothing, that is
        ' Date.MinValue, which is always earlier than Today, so the stamp is written without
        ' asking.
        If Not IsNothing(DataTableScenario) AndAlso DataTableScenario.Rows.Count > 0 AndAlso Not IsDBNull(DataTableScenario.Rows(0).Item("date_last_lance")) Then
            DateLastTransmission = CDate(DataTableScenario.Rows(0).Item("date_last_lance"))
        Else
            DateLastTransmission = Nothing
        End If


        ' Today is midnight of the current day, so any earlier day passes and any time today
        ' triggers the question. Example: a stamp from yesterday at 23:59 updates without asking,
        ' while one from today at 00:01 asks. The SQL-listed path writes CURRENT_TIMESTAMP, the
        ' other path NOW.
        If DateLastTransmission < Today Then
            Dim req2 As String = Nothing
            Dim nb_row As Integer = 0
            If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
                req2 = "UPDATE SCENARIO SET Date_last_lance = CURRENT_TIMESTAMP WHERE Nom_Scenario = '" & Replace(Nom_Scenario, "'", "''") & "';"
                nb_row = TurboDLL.BaseDeDonnees.ExecuterRequete(req2, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
            Else
                req2 = "UPDATE SCENARIO SET Date_last_lance = NOW WHERE Nom_Scenario = '" & Replace(Nom_Scenario, "'", "''") & "';"
                nb_row = General.ExecuterRequete(req2, "")
            End If

        Else
            Dim action As MsgBoxResult = MsgBoxResult.Yes
            ' Automatic runs skip the question and continue as if Yes had been answered. Answering
            ' No calls the shutdown routine and leaves the date untouched.
            If Not General.GMode_automatique Then
                action = CType(XtraMessageBox.Show("Le scénario " & Nom_Scenario & " a déjà été lancé aujourd'hui. Souhaitez-vous continuer le lancement du scénario ?", "Scénario déjà lancé", MessageBoxButtons.YesNo), MsgBoxResult)
            End If
            Select Case action
                Case MsgBoxResult.Yes
                    Dim req2 As String = Nothing
                    Dim nb_row As Integer = 0
                    If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
                        req2 = "UPDATE SCENARIO SET Date_last_lance = CURRENT_TIMESTAMP WHERE Nom_Scenario = '" & Replace(Nom_Scenario, "'", "''") & "';"
                        TurboDLL.BaseDeDonnees.ExecuterRequete(req2, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
                    Else
                        req2 = "UPDATE SCENARIO SET Date_last_lance = NOW WHERE Nom_Scenario = '" & Replace(Nom_Scenario, "'", "''") & "';"
                        General.ExecuterRequete(req2, "")
                    End If
                Case MsgBoxResult.No
                    General.FermetureProgramme(0)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Returns HEURE_LANCE as text for a scenario whose PROGRAM column is 'OUI'. Returns "-1" when
    ''' the scenario does not exist or is not programmed, so callers can tell these cases apart with
    ''' a string test.
    ''' </summary>
    Public Function TestProgrammationScenario(ByVal Nomscenario As String) As String
        'Regarde si le scenario est programmé
        Dim req As String = "SELECT PROGRAM, HEURE_LANCE FROM SCENARIO WHERE SCENARIO.NOM_SCENARIO ='" & Replace(Nomscenario, "'", "''") & "' AND SCENARIO.PROGRAM = 'OUI'"
        Dim DataTableScenario As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(req, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
        Dim nb_rows As Integer = DataTableScenario.Rows.Count
        If nb_rows <> 0 Then
            Return CType(DataTableScenario.Rows(0).Item("HEURE_LANCE"), String)
        Else
            Return "-1"
        End If

    End Function

    ''' <summary>
    ''' Queues an EBICS key-management or connection-test row with fixed values: no time window,
    ''' sequence 0, direction "A", server type EBICS, and NOM_FICHIER "Operation EBICS " plus the
    ''' order type. Unlike the other inserts, PROFIL comes from Profil_ebics and there is no
    ''' in-progress check. The timestamp format is chosen by TurboDLL.SQLHelper.IsBaseSQL, while the
    ''' executor is chosen by the glstBddSql test.
    ''' </summary>
    Public Sub Insertion_Relance_Ebics(ByRef OperationEbics As Relance)
        With OperationEbics
            Dim strReq As String = "INSERT INTO RELANCE ( Nom_Serveur, NOM_OPERATION, CARTE_PARAM, TRAME, RANG, PLAGE_HORAIRE, SEQUENCE, SENS_TRANSFERT, TYPE_SERVEUR, TAILLE, NOM_FICHIER, NO_TRANSPAC, DATA_COMPL, URL_EBICS, HOSTID, SERVER_COUNTRY, ORDERTYPE, PARAMETERS_EBICS, FILE_FORMAT, PROFIL, TIMESTAMP_EXE, IDEXE ) VALUES ( '" & TexteSql(.Nom_serveur) & "', '" & TexteSql(.Nom_Operation) & "', '" & TexteSql(.Carte_param) & "', '" & TexteSql(.Trame) & "', '" & TexteSql(.Rang) & "', 'non', '0', 'A', 'EBICS', '" & TexteSql(.Taille) & "', 'Operation EBICS " & TexteSql(.Order_type) & "', '" & TexteSql(.Numero_Transpac) & "', '" & TexteSql(.Donnees_Complementaires) & "', '" & TexteSql(.URL_EBICS) & "', '" & TexteSql(.HostId) & "', '" & TexteSql(.Server_Country) & "', '" & TexteSql(.Order_type) & "', '" & TexteSql(.Parameters) & "', '" & TexteSql(.File_Format) & "', '" & TexteSql(.Profil_ebics) & "'," & If(TurboDLL.SQLHelper.IsBaseSQL(ListeModule.ModuleTransmission.BDD), TurboDLL.General.SQLFormaterDate(Now), TurboDLL.General.FormaterDate(Now, True)) & "," & General.gintIDEXE & ");"
            Dim nb_row As Integer = 0
            If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
                nb_row = TurboDLL.BaseDeDonnees.ExecuterRequete(strReq, ListeModule.ModuleTransmission.BDD, True, Nothing, True, -1, Nothing)
            Else
                nb_row = General.ExecuterRequete(strReq, "")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL literal: L'EST becomes L''EST. An
    ''' unset field ends up as an empty literal once concatenated.
    ''' </summary>
    Private Function TexteSql(ByVal valeur As String) As String
        Return Replace(valeur, "'", "''")
    End Function

    ''' <summary>
    ''' Base for the module code classes. Each subclass keeps its own module code in a private field
    ''' and exposes screen codes as public fields. BDD is what writes pass as their target, and
    ''' ValeurModule is what reads pass as their source.
    ''' </summary>
    Friend MustInherit Class clsBaseModule

        ''' <summary>
        ''' retourne la liste des valeurs disponibles sous forme de string[]
        ''' </summary>
        Public ReadOnly Property ListeNoeuds() As String()
            Get
                Try
                    Dim valeurs As String() = Nothing
                    Dim champs() As System.Reflection.FieldInfo
                    ' GetFields() without flags returns only public fields, so the private module
                    ' code is left out and the result lists the screen codes. For the portfolio
                    ' module these are "11", "12", "131", "132", "14" and "15", in an order that
                    ' reflection does not guarantee. A class with no public field returns Nothing.
                    champs = Me.GetType().GetFields()
                    For Each champ As System.Reflection.FieldInfo In champs
                        If IsNothing(valeurs) Then
                            ReDim Preserve valeurs(0)
                        Else
                            ' Grows the array by one slot per field. valeurs starts as Nothing, so
                            ' the first pass creates a one-slot array.
                            ReDim Preserve valeurs(valeurs.Length)
                        End If
                        valeurs(valeurs.Length - 1) = CStr(champ.GetValue(Me))
                    Next
                    Return valeurs
                Catch ex As Exception
                    MsgBox("Problème lors de l'execution de ListeNoeuds()." & vbCrLf & "Détail : " & ex.Message)
                End Try
                Return Nothing
            End Get
        End Property

        Public MustOverride Function BDD() As String
        Public MustOverride Function ValeurModule() As String
    End Class


    ''' <summary>
    ''' Holds one instance of every module class. The private constructor forces callers through
    ''' getInstance, which creates the object on first use and returns that same object afterwards.
    ''' </summary>
    Friend Class clsListeModule

        ''' <summary>
        ''' Private shared field, so GetFields() on the class does not see it and it never appears
        ''' in the module list.
        ''' </summary>
        Private Shared instance As clsListeModule

        Public ModulePortefeuille As clsModulePortefeuille = New clsModulePortefeuille
        Public ModuleVirement As clsModuleVirement = New clsModuleVirement
        Public ModuleVIREUR As clsModuleVIREUR = New clsModuleVIREUR
        Public ModulePrelevement As clsModulePrelevement = New clsModulePrelevement
        Public ModuleReleve As clsModuleReleve = New clsModuleReleve
        Public ModuleVIRINT As clsModuleVIRINT = New clsModuleVIRINT
        Public ModuleMT101 As clsModuleMT101 = New clsModuleMT101
        Public ModuleTransmission As clsModuleTransmission = New clsModuleTransmission
        Public ModuleSociete As clsModuleSociete = New clsModuleSociete
        Public ModuleActiflow As clsModuleActiflow = New clsModuleActiflow
        Public ModuleOperationSWIFT As clsModuleOperationSwith = New clsModuleOperationSwith
        Public ModuleSEPACreditTransfert As clsModuleSEPACreditTransfert = New clsModuleSEPACreditTransfert
        Public ModuleSEPADebitDirect As clsModuleSEPADebitDirect = New clsModuleSEPADebitDirect
        Public ModulePageDemarrage As clsModulePageDemarrage = New clsModulePageDemarrage
        Public ModuleParapheur As clsModuleParapheur = New clsModuleParapheur
        Public ModuleTSS As clsModuleTSS = New clsModuleTSS

        Private Sub New()

        End Sub

        Public Shared Function getInstance() As clsListeModule
            If IsNothing(instance) Then
                instance = New clsListeModule()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Lists the module objects by reflection over the public fields, which returns the 16
        ''' module fields declared above. A public field that is not a clsBaseModule would make the
        ''' assignment fail; the error is caught and reported, and the property then returns
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property ListeModule() As clsBaseModule()
            Get
                Try
                    Dim Modules As clsBaseModule() = Nothing

                    Dim champs() As System.Reflection.FieldInfo = Me.GetType().GetFields()

                    For Each champ As System.Reflection.FieldInfo In champs
                        If IsNothing(Modules) Then
                            ReDim Preserve Modules(0)
                        Else
                            ReDim Preserve Modules(Modules.Length)
                        End If
                        Modules(Modules.Length - 1) = champ.GetValue(Me)
                    Next

                    Return Modules
                Catch ex As Exception
                    MsgBox("Problème lors de l'execution de ListeModule()." & vbCrLf & "Détail : " & ex.Message)
                End Try
                Return Nothing
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Portfolio module: code "1" with its screen codes below. BDD and ValeurModule both return
    ''' "1".
    ''' </summary>
    Friend Class clsModulePortefeuille
        Inherits clsBaseModule

        Private PORT As String = "1"
        Public PORT_PORTEFEUILLE As String = "11"
        Public PORT_CLIENTS As String = "12"
        Public PORT_EN_COURS_CC As String = "131"
        Public PORT_EN_COURS_CB As String = "132"
        Public PORT_HISTORIQUE As String = "14"
        Public PORT_RISQUE_CLIENT As String = "15"

        Public Overrides Function ValeurModule() As String
            Return PORT
        End Function
        Public Overrides Function BDD() As String
            Return PORT
        End Function
    End Class

    Friend Class clsModuleVirement
        Inherits clsBaseModule

        Private VIR As String = "2"
        Public VIR_VIREMENT_EN_ATTENTE As String = "21"
        Public VIR_BENEFICIAIRES As String = "22"
        Public VIR_GROUPE_BENEF As String = "23"
        Public VIR_VIREMENTS_GROUPES As String = "24"
        Public VIR_EN_COURS As String = "25"
        Public VIR_HISTORIQUE As String = "26"
        Public VIR_GENERATION_AUTOMATIQUE As String = "27"

        Public Overrides Function ValeurModule() As String
            Return VIR
        End Function
        Public Overrides Function BDD() As String
            Return VIR
        End Function
    End Class

    ''' <summary>
    ''' VIREUR has its own module code "3", but BDD defers to ModuleVIRINT through the shared
    ''' singleton, so its writes target key "8".
    ''' </summary>
    Friend Class clsModuleVIREUR
        Inherits clsBaseModule

        Private VIREUR As String = "3"
        Public VIREUR_VIREMENT_EN_ATTENTE As String = "31"
        Public VIREUR_BENEFICIAIRES As String = "32"
        Public VIREUR_BANQUE As String = "33"
        Public VIREUR_GROUPE_BENEF As String = "34"
        Public VIREUR_VIREMENTS_GROUPES As String = "35"
        Public VIREUR_EN_COURS As String = "36"
        Public VIREUR_HISTORIQUE As String = "37"

        Public Overrides Function ValeurModule() As String
            Return VIREUR
        End Function
        Public Overrides Function BDD() As String
            ' Resolved at call time through the module-level singleton, so VIREUR follows any
            ' change to VIRINT's key.
            Return ListeModule.ModuleVIRINT.BDD()
        End Function
    End Class

    Friend Class clsModuleVIRINT
        Inherits clsBaseModule

        Private VIRINT As String = "8"
        Public VIRINT_VIREMENT_EN_ATTENTE As String = "81"
        Public VIRINT_BENEFICIAIRES As String = "82"
        Public VIRINT_BANQUE As String = "83"
        Public VIRINT_PAYS_DEVISES As String = "84"
        Public VIRINT_GROUPE_BENEF As String = "85"
        Public VIRINT_VIREMENTS_GROUPES As String = "86"
        Public VIRINT_EN_COURS As String = "87"
        Public VIRINT_HISTORIQUE As String = "88"

        Public Overrides Function ValeurModule() As String
            Return VIRINT
        End Function
        Public Overrides Function BDD() As String
            Return VIRINT
        End Function
    End Class

    ''' <summary>
    ''' Module code "RFT". Like VIREUR, it shares the VIRINT target through ModuleVIRINT.BDD().
    ''' </summary>
    Friend Class clsModuleMT101
        Inherits clsBaseModule

        Private RFT As String = "RFT"
        Public MT101_VIREMENT_EN_ATTENTE As String = "RFT1"
        Public MT101_BENEFICIAIRES As String = "RFT2"
        Public MT101_BANQUE As String = "RFT3"
        Public MT101_PAYS_DEVISES As String = "RFT4"
        Public MT101_GROUPE_BENEF As String = "RFT5"
        Public MT101_VIREMENTS_GROUPES As String = "RFT6"
        Public MT101_EN_COURS As String = "RFT7"
        Public MT101_HISTORIQUE As String = "RFT8"

        Public Overrides Function ValeurModule() As String
            Return RFT
        End Function
        Public Overrides Function BDD() As String
            Return ListeModule.ModuleVIRINT.BDD()
        End Function
    End Class

    Friend Class clsModulePrelevement
        Inherits clsBaseModule

        Private PREL As String = "4"
        Public PREL_PRELEVEMENT_EN_ATTENTE As String = "41"
        Public PREL_DESTINATAIRES As String = "42"
        Public PREL_GROUPE_DEST As String = "43"
        Public PREL_GENERATION_AUTOMATIQUE As String = "44"
        Public PREL_PRELEVEMENTS_GROUPES As String = "45"
        Public PREL_EN_COURS As String = "46"
        Public PREL_HISTORIQUE As String = "47"

        Public Overrides Function ValeurModule() As String
            Return PREL
        End Function
        Public Overrides Function BDD() As String
            Return PREL
        End Function
    End Class

    Friend Class clsModuleReleve
        Inherits clsBaseModule

        Private REL As String = "5"
        Public REL_FICHIERS_A_INTEGRER As String = "51"
        Public REL_RELEVE As String = "52"
        Public REL_ECRITURES As String = "53"
        Public REL_TABLEAU_DE_TRESORERIE As String = "54"
        Public REL_TABLEAU_DE_TRESORERIE_DETAILLE As String = "55"
        Public REL_INFORMATIONS_COMPLEMENTAIRES As String = "56"
        Public REL_REPONSE_AUX_LCR As String = "57"

        Public Overrides Function ValeurModule() As String
            Return REL
        End Function
        Public Overrides Function BDD() As String
            Return REL
        End Function
    End Class

    ''' <summary>
    ''' The module this file works with: ValeurModule "6" is the source for the SELECTs here and BDD
    ''' "6" the target for every write.
    ''' </summary>
    Friend Class clsModuleTransmission
        Inherits clsBaseModule

        Private TRANS As String = "6"
        Public TRANS_BOITE_DENVOI As String = "61"
        Public TRANS_SERVEUR As String = "62"
        Public TRANS_OPERATION As String = "63"
        Public TRANS_SCENARIO As String = "64"
        Public TRANS_JOURNAL As String = "65"

        Public Overrides Function ValeurModule() As String
            Return TRANS
        End Function
        Public Overrides Function BDD() As String
            Return TRANS
        End Function
    End Class

    Friend Class clsModuleSociete
        Inherits clsBaseModule

        Private SOC As String = "7"
        Public SOC_DOMICILIATION As String = "71"
        Public SOC_COMPTE_BANCAIRE As String = "72"
        Public SOC_COMPTE_BANCAIRE_DEVISE As String = "73"

        Public Overrides Function ValeurModule() As String
            Return SOC
        End Function
        Public Overrides Function BDD() As String
            Return SOC
        End Function
    End Class

    Friend Class clsModuleParapheur
        Inherits clsBaseModule

        Private PARAPH As String = "PARAPH"
        Public PARAPH_FICHIERS_EN_ATTENTE As String = "PARAPH1"
        Public PARAPH_HISTORIQUE As String = "PARAPH2"

        Public Overrides Function ValeurModule() As String
            Return PARAPH
        End Function
        Public Overrides Function BDD() As String
            Return PARAPH
        End Function
    End Class

    ''' <summary>
    ''' No public screen codes, so ListeNoeuds returns Nothing for this class. The same holds for
    ''' the SWIFT, start-page and TSS modules.
    ''' </summary>
    Friend Class clsModuleActiflow
        Inherits clsBaseModule

        Private AL As String = "AL"


        Public Overrides Function ValeurModule() As String
            Return AL
        End Function
        Public Overrides Function BDD() As String
            Return AL
        End Function
    End Class

    Friend Class clsModuleOperationSwith
        Inherits clsBaseModule

        Private OPE_SWIFT As String = "SWIFT"


        Public Overrides Function ValeurModule() As String
            Return OPE_SWIFT
        End Function
        Public Overrides Function BDD() As String
            Return OPE_SWIFT
        End Function
    End Class

    Friend Class clsModuleSEPACreditTransfert
        Inherits clsBaseModule
        Private SCT As String = "SCT"
        Public SCT_EN_ATTENTE As String = "SCT1"
        Public SCT_BENEFICIAIRES As String = "SCT2"
        Public SCT_BANQUE As String = "SCT3"
        Public SCT_GROUPE_BENEF As String = "SCT4"
        Public SCT_GROUPES As String = "SCT5"
        Public SCT_EN_COURS As String = "SCT6"
        Public SCT_HISTORIQUE As String = "SCT7"

        Public Overrides Function ValeurModule() As String
            Return SCT
        End Function
        Public Overrides Function BDD() As String
            Return SCT
        End Function
    End Class

    Friend Class clsModuleSEPADebitDirect
        Inherits clsBaseModule
        Private SDD As String = "SDD"
        Public SDD_EN_ATTENTE As String = "SDD1"
        Public SDD_DESTINATAIRES As String = "SDD2"
        Public SDD_BANQUE As String = "SDD3"
        Public SDD_GROUPE_DEST As String = "SDD4"
        Public SDD_GENERATION_AUTOMATIQUE As String = "SDD5"
        Public SDD_GROUPES As String = "SDD6"
        Public SDD_EN_COURS As String = "SDD7"
        Public SDD_HISTORIQUE As String = "SDD8"
        Public SDD_GESTION_DES_MANDATS As String = "SDD9"

        Public Overrides Function ValeurModule() As String
            Return SDD
        End Function
        Public Overrides Function BDD() As String
            Return SDD
        End Function

    End Class

    Friend Class clsModulePageDemarrage
        Inherits clsBaseModule

        Private ACC As String = "9"
        Public Overrides Function ValeurModule() As String
            Return ACC
        End Function
        Public Overrides Function BDD() As String
            Return ACC
        End Function
    End Class

    ''' <summary>
    ''' One transfer as written to RELANCE. It is built from an OPERATION row, from a file alone, or
    ''' field by field for EBICS key operations. The FTP-related fields are filled only for FTP and
    ''' SWIFTNet servers and are not part of the INSERT statements in this file.
    ''' </summary>
    Public Class Relance
        Public Nom_serveur As String
        Public Nom_Operation As String
        Public PLAGE_HORAIRE As String
        Public Heure_Debut As DateTime
        Public Heure_fin As DateTime
        Public SEQUENCE As String
        Public Sens_transfert As String
        Public Taille As String
        Public Nom_fichier As String
        Public Numero_Transpac As String
        Public Donnees_Complementaires As String
        Public Type_Serveur As String
        Public Carte_param As String
        Public Trame As String
        Public Rang As String
        Public URL_EBICS As String
        Public HostId As String
        Public Server_Country As String
        Public Order_type As String
        Public Parameters As String
        Public File_Format As String
        Public Profil_ebics As String
        Public URL_FTP As String
        Public PORT_FTP As String
        Public Mode_Connexion_FTPS As String
        Public LOGIN_FTP As String
        Public MDP_FTP As String
        Public CODE_APPLI_FTP As String
        Public USE_CODE_APPLICATION_FTP As String
        ''' <summary>
        ''' Reads the common columns from the operation row, then loads server and operation details
        ''' for the four handled server types from their SERV_* and OPE_* tables, taking the first
        ''' row of each. A missing row throws IndexOutOfRangeException to the caller. Any other
        ''' server type keeps only the common fields.
        ''' </summary>
        Public Sub New(ByRef datarow As DataRow)

            Dim value As Integer
            value = CInt(datarow("ID_Serveur"))
            Nom_Operation = CType(datarow("Nom_Operation"), String)
            PLAGE_HORAIRE = CType(datarow("PLAGE_HORAIRE"), String)
            ' Heure_Debut and Heure_fin are read only for a "oui" window with a non-NULL start.
            ' Otherwise they keep the default DateTime, midnight of 1 January 0001.
            If LCase(PLAGE_HORAIRE) = "oui" Then
                If Not IsDBNull(datarow("Heure_Debut")) Then
                    Heure_Debut = CDate(datarow("Heure_Debut"))
                    Heure_fin = CDate(datarow("Heure_Fin"))
                End If
            End If
            SEQUENCE = CType(datarow("SEQUENCE"), String)
            Sens_transfert = CType(datarow("Sens_transfert"), String)
            Nom_fichier = CType(datarow("Nom_fichier"), String)
            Type_Serveur = CType(datarow("Type_Serveur"), String)
            Select Case Type_Serveur
                Case "ETEBAC3"
                    ' For ETEBAC3, the server row gives NO_TRANSPAC, Data_compl and the server
                    ' name. OPE_ETEBAC gives the parameter card, its Trame flag, Rang and Taille.
                    Dim strReq As String = "SELECT * FROM SERVEUR, SERV_ETEBAC WHERE SERVEUR.ID_SERVEUR =" & value & " AND SERVEUR.ID_SERVEUR = SERV_ETEBAC.ID_SERVEUR"
                    Dim DataTableServeur As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    Numero_Transpac = CType(DataTableServeur.Rows(0).Item("NO_TRANSPAC"), String)
                    Donnees_Complementaires = CType(DataTableServeur.Rows(0).Item("Data_compl"), String)

                    Nom_serveur = CType(DataTableServeur.Rows(0).Item("Nom_Serveur"), String)
                    strReq = "SELECT * FROM OPE_ETEBAC WHERE ID_OPERATION =" & datarow("ID_Operation")

                    Dim DataTableOPE_ETEBAC As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    Carte_param = CType(DataTableOPE_ETEBAC.Rows(0).Item("Carte_param"), String)
                    Trame = CType(DataTableOPE_ETEBAC.Rows(0).Item("Trame"), String)
                    Rang = CType(DataTableOPE_ETEBAC.Rows(0).Item("Rang"), String)
                    Taille = CType(DataTableOPE_ETEBAC.Rows(0).Item("Taille"), String)
                    ' When Trame is "oui", the sequence is added to the two digits at position
                    ' Rang of Carte_param and formatted with at least two digits. For example,
                    ' "07" plus SEQUENCE "3" gives "10", and 99 plus 6 gives "105".
                    ' General.Inserer then puts the result back at Rang.
                    If LCase(Trame) = "oui" Then
                        Dim SEQ As String = Format(Val(Mid(Carte_param, Rang, 2)) + Val(SEQUENCE), "00")
                        Carte_param = General.Inserer(Carte_param, Rang, SEQ)
                    End If

                Case "EBICS"
                    ' For EBICS, the server row gives the URL, HOSTID and country (Pays).
                    ' OPE_EBICS gives the order type, the parameters and the file format.
                    Dim strReq As String = "SELECT * FROM SERVEUR, SERV_EBICS WHERE SERV_EBICS.ID_SERVEUR =" & value & " AND SERVEUR.ID_SERVEUR = SERV_EBICS.ID_SERVEUR"
                    Dim DataTableSERV_EBICS As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    Nom_serveur = CType(DataTableSERV_EBICS.Rows(0).Item("Nom_Serveur"), String)
                    URL_EBICS = CType(DataTableSERV_EBICS.Rows(0).Item("URL"), String)
                    HostId = CType(DataTableSERV_EBICS.Rows(0).Item("HOSTID"), String)
                    Server_Country = CType(DataTableSERV_EBICS.Rows(0).Item("Pays"), String)

                    strReq = "SELECT * FROM OPE_EBICS WHERE ID_OPERATION =" & datarow("ID_Operation")
                    Dim DataTableOPE_EBICS As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    Order_type = CType(DataTableOPE_EBICS.Rows(0).Item("Order_Type"), String)
                    ' A _Parameters value that TurboDLL.General.IsEmpty treats as empty is stored
                    ' as "" instead of the raw column value.
                    Parameters = CType(If(TurboDLL.General.IsEmpty(DataTableOPE_EBICS.Rows(0).Item("_Parameters"), True), "", DataTableOPE_EBICS.Rows(0).Item("_Parameters")), String)
                    File_Format = CType(DataTableOPE_EBICS.Rows(0).Item("File_Format"), String)
                    ' The record length comes from the cfonb token in the format. Each matching
                    ' test overwrites Taille, so a format naming several tokens keeps the last
                    ' match in the order 160, 320, 240, 120. A format without any token leaves
                    ' Taille unset. Example: a format ending in cfonb160 gives "160".
                    If InStr(LCase(File_Format), "cfonb160") <> 0 Then Taille = CType(160, String)
                    If InStr(LCase(File_Format), "cfonb320") <> 0 Then Taille = CType(320, String)
                    If InStr(LCase(File_Format), "cfonb240") <> 0 Then Taille = CType(240, String)
                    If InStr(LCase(File_Format), "cfonb120") <> 0 Then Taille = CType(120, String)
                Case "FTP"

                    ' FTP fills the connection fields from SERV_FTP and the application code and
                    ' its use flag from OPE_FTP.
                    Dim strReq As String = "SELECT * FROM SERVEUR, SERV_FTP WHERE SERV_FTP.ID_SERVEUR =" & value & " AND SERVEUR.ID_SERVEUR = SERV_FTP.ID_SERVEUR"
                    Dim DataTableSERV_FTP As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    Nom_serveur = CType(DataTableSERV_FTP.Rows(0).Item("Nom_Serveur"), String)
                    URL_FTP = CType(DataTableSERV_FTP.Rows(0).Item("URL"), String)
                    PORT_FTP = CType(DataTableSERV_FTP.Rows(0).Item("PORT"), String)
                    Mode_Connexion_FTPS = CType(DataTableSERV_FTP.Rows(0).Item("MODE_CONNEXION"), String)
                    LOGIN_FTP = CType(DataTableSERV_FTP.Rows(0).Item("LOGIN"), String)
                    MDP_FTP = CType(DataTableSERV_FTP.Rows(0).Item("MDP"), String)
                    strReq = "SELECT * FROM OPE_FTP WHERE ID_OPERATION =" & datarow("ID_Operation")
                    Dim DataTableOPE_FTP As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    CODE_APPLI_FTP = CType(DataTableOPE_FTP.Rows(0).Item("CODE_APPLICATION"), String)
                    USE_CODE_APPLICATION_FTP = CType(DataTableOPE_FTP.Rows(0).Item("USE_CODE_APPLICATION"), String)
                    If InStr(LCase(File_Format), "cfonb160") <> 0 Then Taille = CType(160, String)
                    If InStr(LCase(File_Format), "cfonb320") <> 0 Then Taille = CType(320, String)
                    If InStr(LCase(File_Format), "cfonb240") <> 0 Then Taille = CType(240, String)
                    If InStr(LCase(File_Format), "cfonb120") <> 0 Then Taille = CType(120, String)

                Case "SWIFTNet"
                    Dim strReq As String = "SELECT * FROM SERVEUR, SERV_SWIFT WHERE SERV_SWIFT.ID_SERVEUR =" & value & " AND SERVEUR.ID_SERVEUR = SERV_SWIFT.ID_SERVEUR"
                    Dim DataTableSERV_SWIFT As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    Nom_serveur = CType(DataTableSERV_SWIFT.Rows(0).Item("Nom_Serveur"), String)
                    URL_FTP = CType(DataTableSERV_SWIFT.Rows(0).Item("URL"), String)
                    PORT_FTP = CType(DataTableSERV_SWIFT.Rows(0).Item("PORT"), String)
                    Mode_Connexion_FTPS = CType(DataTableSERV_SWIFT.Rows(0).Item("MODE_CONNEXION"), String)
                    LOGIN_FTP = CType(DataTableSERV_SWIFT.Rows(0).Item("LOGIN"), String)
                    MDP_FTP = CType(DataTableSERV_SWIFT.Rows(0).Item("MDP"), String)
                    strReq = "SELECT * FROM OPE_SWIFT WHERE ID_OPERATION =" & datarow("ID_Operation")
                    Dim DataTableOPE_SWIFT As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)
                    ' For SWIFTNet, the REQUESTTYPE column serves as File_Format, and the same
                    ' cfonb tests derive Taille.
                    File_Format = CType(DataTableOPE_SWIFT.Rows(0).Item("REQUESTTYPE"), String)
                    If InStr(LCase(File_Format), "cfonb160") <> 0 Then Taille = CType(160, String)
                    If InStr(LCase(File_Format), "cfonb320") <> 0 Then Taille = CType(320, String)
                    If InStr(LCase(File_Format), "cfonb240") <> 0 Then Taille = CType(240, String)
                    If InStr(LCase(File_Format), "cfonb120") <> 0 Then Taille = CType(120, String)

            End Select

        End Sub

        ''' <summary>
        ''' Infers an EBICS FUL send from the file alone. The content gives the file type and
        ''' operation code, and Communication.Detection_Code_Banque_Remise gives the bank code,
        ''' which selects the EBICS server. Each failed step returns early with File_Format still
        ''' Nothing, which InsertionRelanceSansOperation treats as not queued.
        ''' </summary>
        Public Sub New(ByVal _Nom_fichier As String)

            Dim Fichier_Ope As New TurboDLL.CLSContenuFichier(_Nom_fichier, False, True, False)

            Dim CodeBanqueRemise As String = Communication.Detection_Code_Banque_Remise(_Nom_fichier)

            ' A file whose type is "INCONNU", or whose bank code cannot be detected, stops here
            ' with every field unset.
            If Fichier_Ope.Type_Fichier = "INCONNU" OrElse CodeBanqueRemise = "" Then Exit Sub

            Nom_Operation = Fichier_Ope.Type_Fichier & " " & CodeBanqueRemise
            ' Defaults for an inferred send: no time window, sequence 0, direction "A", and an
            ' EBICS upload with order type FUL and no parameters.
            PLAGE_HORAIRE = "non"
            SEQUENCE = CStr(0)
            Sens_transfert = "A"
            Nom_fichier = _Nom_fichier
            Type_Serveur = "EBICS"
            Order_type = "FUL"
            Parameters = ""

            Dim strReq As String = "SELECT * FROM SERVEUR, SERV_EBICS WHERE SERVEUR.CODE_BANQUE ='" & Replace(CodeBanqueRemise, "'", "''") & "' AND SERVEUR.ID_SERVEUR = SERV_EBICS.ID_SERVEUR"
            Dim DataTableSERV_EBICS As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

            ' No EBICS server registered for the bank code also stops here. When several exist,
            ' the first returned row is used.
            If DataTableSERV_EBICS.Rows.Count = 0 Then Exit Sub

            Dim ID_Serveur As Integer = 0
            ' The SQL-listed database exposes the joined key as ID_SERVEUR. The other path reads
            ' it under the table-qualified name SERVEUR.ID_SERVEUR, the form used when both joined
            ' tables have a column of that name.
            If TurboDLL.BaseDeDonnees.glstBddSql IsNot Nothing AndAlso TurboDLL.BaseDeDonnees.glstBddSql.Contains(TurboDLL.BaseDeDonnees.SQLGetDbNameFromModule(ListeModule.ModuleTransmission.BDD)) Then
                ID_Serveur = CInt(DataTableSERV_EBICS.Rows(0).Item("ID_SERVEUR"))
            Else
                ID_Serveur = CInt(DataTableSERV_EBICS.Rows(0).Item("SERVEUR.ID_SERVEUR"))
            End If

            Nom_serveur = CType(DataTableSERV_EBICS.Rows(0).Item("Nom_Serveur"), String)
            URL_EBICS = CType(DataTableSERV_EBICS.Rows(0).Item("URL"), String)
            HostId = CType(DataTableSERV_EBICS.Rows(0).Item("HOSTID"), String)
            Server_Country = CType(DataTableSERV_EBICS.Rows(0).Item("Pays"), String)

            'OPTIMISATION SWIFT-EBICS
            If (Fichier_Ope.CodeOperation = TurboDLL.General.TypeFichier.CREDIT_ONU_MT101 AndAlso Fichier_Ope.Type_Fichier = "MT101") Then
                ' The operation code is normalised before the format lookup, and the order matters
                ' because each test sees the previous result. MT101 files coded CREDIT_ONU_MT101,
                ' and VSOT files coded SEPACREDIT_HT_V4 or SEPACREDIT_HT_V3, first get an instant
                ' code. Every code whose name contains "_INST" is then collapsed to
                ' SEPADEBIT_PAIE_INST. Example: a VSOT file coded SEPACREDIT_HT_V4 becomes
                ' CREDIT_FR_INST, then SEPADEBIT_PAIE_INST.
                Fichier_Ope.CodeOperation = TurboDLL.General.TypeFichier.SEPACREDIT_ONU_INST
            End If
            If (Fichier_Ope.CodeOperation = TurboDLL.General.TypeFichier.SEPACREDIT_HT_V4 AndAlso Fichier_Ope.Type_Fichier = "VSOT") Then
                Fichier_Ope.CodeOperation = TurboDLL.General.TypeFichier.CREDIT_FR_INST
            End If

            If (Fichier_Ope.CodeOperation = TurboDLL.General.TypeFichier.SEPACREDIT_HT_V3) AndAlso (Fichier_Ope.Type_Fichier = "VSOT") Then
                Fichier_Ope.CodeOperation = TurboDLL.General.TypeFichier.BDF_FR_INST

            End If

            If Fichier_Ope.CodeOperation.ToString.Contains("_INST") Then
                Fichier_Ope.CodeOperation = TurboDLL.General.TypeFichier.SEPADEBIT_PAIE_INST 'Choix sde ORIGINE de l'opération xxx1 ou xxx2
            End If

            ' Codes whose names start with "SCTv4" or "SCTv3" and that are neither instant, TREA
            ' nor CASH variants are grouped under SEPACREDIT_HT_V4 or SEPACREDIT_HT_V3
            ' respectively.
            If Fichier_Ope.CodeOperation.ToString.StartsWith("SCTv4") AndAlso Not Fichier_Ope.CodeOperation.ToString.Contains("_INST") AndAlso Not Fichier_Ope.CodeOperation.ToString.Contains("TREA") AndAlso Not Fichier_Ope.CodeOperation.ToString.Contains("CASH") Then
                Fichier_Ope.CodeOperation = TurboDLL.General.TypeFichier.SEPACREDIT_HT_V4 'Choix sde ORIGINE de l'opération xxx1 ou xxx2
            End If

            If Fichier_Ope.CodeOperation.ToString.StartsWith("SCTv3") AndAlso Not Fichier_Ope.CodeOperation.ToString.Contains("_INST") AndAlso Not Fichier_Ope.CodeOperation.ToString.Contains("TREA") AndAlso Not Fichier_Ope.CodeOperation.ToString.Contains("CASH") Then
                Fichier_Ope.CodeOperation = TurboDLL.General.TypeFichier.SEPACREDIT_HT_V3 'Choix sde ORIGINE de l'opération xxx1 ou xxx2
            End If


            ' The format is looked up per server and flow type in CORRESPONDANCE_OPE. When that
            ' table has no entry, the generic EBICS format table is searched by flow type and bank
            ' code; if that also finds nothing, the constructor ends without a format.
            strReq = "SELECT FILE_FORMAT FROM CORRESPONDANCE_OPE WHERE ID_SERVEUR =" & ID_Serveur & " AND TYPE_FLUX = '" & Fichier_Ope.CodeOperation.ToString & "';"
            Dim DataTableFileFormat As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

            If DataTableFileFormat.Rows.Count = 0 Then
                'Uniquement pour les lancements avec envoi de TSS car dans ce cas,
                'table correspondance ope non remplie
                strReq = "SELECT Ebics_Etebac3_FileFormat.FileFormat AS FILE_FORMAT FROM Ebics_Etebac3_FileFormat " &
                         " LEFT JOIN Ebics_Serveur ON Ebics_Etebac3_FileFormat.Nom_Ebics_Serveur = Ebics_Serveur.Nom_Ebics_Serveur " &
                         " WHERE Ebics_Etebac3_FileFormat.TYPE_FLUX = '" & Fichier_Ope.CodeOperation.ToString & "' " &
                         " AND Ebics_Serveur.CodeBanque = '" & Replace(CodeBanqueRemise, "'", "''") & "';"
                ' This second lookup reads from General.ListeBDD.BPEURO rather than from the
                ' transmission source used everywhere else in the file.
                DataTableFileFormat = TurboDLL.BaseDeDonnees.RecupererDonneesBase(strReq, General.ListeBDD.BPEURO, True, Nothing, -1, Nothing, Nothing)

                If DataTableFileFormat.Rows.Count = 0 Then Exit Sub

            End If

            File_Format = CType(DataTableFileFormat.Rows(0).Item("FILE_FORMAT"), String)

            ' Once a format is found, the operation name becomes file type, bank code and format
            ' separated by spaces. Taille is then derived from the cfonb token, as in the DataRow
            ' constructor.
            Nom_Operation = Fichier_Ope.Type_Fichier & " " & CodeBanqueRemise & " " & File_Format

            If InStr(LCase(File_Format), "cfonb160") <> 0 Then Taille = CType(160, String)
            If InStr(LCase(File_Format), "cfonb320") <> 0 Then Taille = CType(320, String)
            If InStr(LCase(File_Format), "cfonb240") <> 0 Then Taille = CType(240, String)
            If InStr(LCase(File_Format), "cfonb120") <> 0 Then Taille = CType(120, String)

        End Sub


        ''' <summary>
        ''' Empty constructor used by the EBICS launch branch, which fills the fields it needs from
        ''' the launch parameters.
        ''' </summary>
        Public Sub New()

        End Sub

    End Class

#Region "Accès Données SELECT"

    ''' <summary>
    ''' TSS module. Unlike most modules, its BDD value "1300" and its module code "TSS" differ, and
    ''' it has no public screen codes.
    ''' </summary>
    Public Class clsModuleTSS
        Inherits clsBaseModule

        Public Overrides Function BDD() As String
            Return "1300"
        End Function

        Public Overrides Function ValeurModule() As String
            Return "TSS"
        End Function
    End Class

#End Region



End Module
