' Builds the list of pending transfer operations for the current exercise from the RELANCE table,
' and writes progress messages to a list box. Initialisation_Tableau_Operation turns each pending
' row into a TOperation. It first sets the fields every server type shares. It then fills the part
' that matches the server type: ETEBAC3 fields, an EBICS client with its profile and certificates,
' FTP parameters, or SWIFTNet parameters. Each step runs further queries keyed on the server and
' operation names. Invalid profile cases go to GestionExceptionEBICS, and the finished array is
' handed back in ID_RELANCE order. UpdateListBox is separate and only displays messages line by
' line.
Imports TurboDLL
Imports TurboDLL.General
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.Utils.Win
Imports Acces_Donnees
Imports Acces_Donnees.ListeModule
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports TurboDLL.EBICS
Partial Module Communication
    ''' <summary>
    ''' Renvoi un tableau contenant toutes les opérations à effectuer dans la relance
    ''' </summary>
    Function Initialisation_Tableau_Operation() As TOperation()
        ' The same variable holds the RELANCE query and is later reused for the operation-id
        ' lookup of each row.
        Dim sSQL As String = Nothing
        Dim dt_operations As DataTable
        Dim DTProfil As DataTable

        ' The two branches differ only in their null test. The SQL engine gets "OK IS NULL", and
        ' the other database gets the one-argument ISNULL function. Both keep rows whose OK column
        ' is not 'OK' for the current gintIDEXE, sorted by ID_RELANCE, so the array follows that
        ' order.
        If SQLHelper.IsBaseSQL(ModuleTransmission.BDD()) Then
            sSQL = "SELECT * FROM RELANCE WHERE (OK IS NULL OR OK <>'OK') AND IDEXE=" & gintIDEXE & " ORDER BY ID_RELANCE;"
        Else
            sSQL = "SELECT * FROM RELANCE WHERE (ISNULL(OK) OR OK <>'OK') AND IDEXE=" & gintIDEXE & " ORDER BY ID_RELANCE;"
        End If
        ' Each row of this table becomes one element of the returned array, at the same index.
        dt_operations = BaseDeDonnees.RecupererDonneesBase(sSQL, ModuleTransmission.ValeurModule, True)
        Dim Num As Integer = dt_operations.Rows.Count
        ' The upper bound is Num - 1, so no pending rows gives an empty array. Both loops are then
        ' skipped and the caller gets a zero-length array.
        Dim Operations(Num - 1) As TOperation
        ' All elements are created before any is filled. The second loop can then use
        ' Operations(i) and its members directly.
        For i = 0 To Num - 1 Step 1
            Operations(i) = New TOperation
        Next

        For i = 0 To Num - 1 Step 1
            With Operations(i)
                .Fichier = dt_operations.Rows(i).Item("Nom_Fichier")
                .Nom_Serveur = dt_operations.Rows(i).Item("NOM_SERVEUR")
                .Nom_Operation = dt_operations.Rows(i).Item("NOM_OPERATION")
                ' Single quotes are doubled so the name can sit inside an SQL string literal. For
                ' example, AB'C becomes AB''C.
                Dim NomServeur As String = Replace(.Nom_Serveur, "'", "''")
                Dim sql As String = $"
                    SELECT  
                        VERSION_SERV 
                    FROM 
                        SERV_EBICS 
                        LEFT JOIN SERVEUR ON SERV_EBICS.ID_SERVEUR = SERVEUR.ID_SERVEUR
                    WHERE 
                        NOM_SERVEUR = '{NomServeur}'"
                ' Stays empty when the server has no SERV_EBICS row. Only the EBICS branch reads
                ' this value.
                Dim VersionServeurEBICS As String = String.Empty
                Dim DtVersion As DataTable = BaseDeDonnees.RecupererDonneesBase(sql, ModuleTransmission.BDD, False)
                If DtVersion IsNot Nothing AndAlso DtVersion.Rows.Count > 0 Then
                    VersionServeurEBICS = TurboDLL.General.TransformeCStr(DtVersion.Rows(0).Item(0), False, True)
                End If
                sSQL = "SELECT OPERATION.ID_OPERATION FROM OPERATION LEFT JOIN SERVEUR ON OPERATION.ID_SERVEUR = SERVEUR.ID_SERVEUR " &
                      " WHERE SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "' AND OPERATION.NOM_OPERATION = '" & Replace(.Nom_Operation, "'", "''") & "' "
                ' -1 marks an operation that OPERATION does not contain for this server. It is
                ' kept when the lookup returns nothing.
                Dim IDOPerationBDD As Integer = -1
                Dim dtOPerationBdd As DataTable = BaseDeDonnees.RecupererDonneesBase(sSQL, ModuleTransmission.BDD, False)
                If dtOPerationBdd IsNot Nothing AndAlso dtOPerationBdd.Rows.Count > 0 Then
                    IDOPerationBDD = TurboDLL.General.TransformeCInt(dtOPerationBdd.Rows(0).Item(0), 0)
                End If
                .IdOperation = IDOPerationBDD
                .Type_Server = dt_operations.Rows(i).Item("TYPE_SERVEUR")
                ' Only the fields of the matching server type are filled. Any other type value
                ' leaves just the common fields and Nui set.
                Select Case .Type_Server
                    Case "ETEBAC3"
                        .AdresseTranspac = dt_operations.Rows(i).Item("NO_TRANSPAC")
                        ' The parameter card is right-padded with spaces to 80 characters. For
                        ' example, a 3-character value gets 77 spaces.
                        .CarteParametre = dt_operations.Rows(i).Item("Carte_Param") & Space(80 - Len(dt_operations.Rows(i).Item("Carte_Param")))
                        .DonneesComplementaire = dt_operations.Rows(i).Item("Data_Compl")
                    Case "EBICS"
                        .ClsEBICS.HostId = dt_operations.Rows(i).Item("HOSTID")
                        .ClsEBICS.URL = dt_operations.Rows(i).Item("URL_EBICS")
                        .ClsEBICS.VersionServeurEBICS = VersionServeurEBICS
                        .ClsEBICS.OrderType = Classes_Teletransmission_EBICS.StrToOrderType(dt_operations.Rows(i).Item("ORDERTYPE"))
                        If IsDBNull(dt_operations.Rows(i).Item("PARAMETERS_EBICS")) = False Then
                            ' PARAMETERS_EBICS holds name;value pairs joined by "#". For example,
                            ' "A;1#B;2#" gives parameters A=1 and B=2, and the empty piece after
                            ' the last "#" is skipped.
                            For Each ParametreTexte As String In Split(dt_operations.Rows(i).Item("PARAMETERS_EBICS"), "#")
                                If ParametreTexte = "" Then Continue For
                                Dim Parametre As New Parameter
                                Parametre.Name = Split(ParametreTexte, ";")(0)
                                Parametre.Value.Value = Split(ParametreTexte, ";")(1)
                                .ClsEBICS.Liste_Parameter.Add(Parametre)
                            Next
                        End If

                        .ClsEBICS.FileFormat = dt_operations.Rows(i).Item("FILE_FORMAT")

                        Dim DB As String
                        'Lecture BDD pour récupèrer le nom du certificat, du user et du password
                        If .ClsEBICS.OrderType <> OrderTType.HEV Then
                            .ClsEBICS.Profil = dt_operations.Rows(i).Item("PROFIL")
                            ' A blank PROFIL column means the "_DEFAULT_" profile.
                            If .ClsEBICS.Profil = "" Then .ClsEBICS.Profil = "_DEFAULT_"
                            Select Case .ClsEBICS.OrderType
                                Case OrderTType.FDL
                                    ' The flag test is written as 1 when the module's database
                                    ' name is in glstBddSql, and as True otherwise, to suit the
                                    ' two database kinds.
                                    If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ModuleTransmission.BDD)) Then
                                        DB = "SELECT SERV_EBICS.* FROM SERV_EBICS, SERVEUR WHERE SERV_EBICS.PROFIL_T_RETOUR = 1 AND SERV_EBICS.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                                    Else
                                        DB = "SELECT SERV_EBICS.* FROM SERV_EBICS, SERVEUR WHERE SERV_EBICS.PROFIL_T_RETOUR = True AND SERV_EBICS.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                                    End If
                                    Dim dt_Profil As DataTable = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)
                                    ' Applies only when the server has a SERV_EBICS row flagged
                                    ' for return transport. Such a download must then use the
                                    ' server's "_DEFAULT_" profile. If that profile is missing,
                                    ' the error goes to GestionExceptionEBICS.
                                    If dt_Profil.Rows.Count > 0 Then
                                        DB = "SELECT SERV_EBICS_PROFIL.* FROM SERV_EBICS_PROFIL, SERVEUR WHERE SERV_EBICS_PROFIL.NOM_PROFIL_SE = '_DEFAULT_' AND SERV_EBICS_PROFIL.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                                        Dim dt_Profil_trans As DataTable = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)
                                        If dt_Profil_trans.Rows.Count = 0 Then
                                            Classes_Teletransmission_EBICS.GestionExceptionEBICS(99999, "Le profil TRANSPORT n'a été trouvé pour effectuer l'opération " & .Nom_Operation)
                                        Else
                                            .ClsEBICS.Profil = "_DEFAULT_"
                                        End If
                                    End If


                                ' Mirrors the FDL case, but the flag tested is the outbound one,
                                ' PROFIL_T_ALLER, for uploads.
                                Case OrderTType.FUL
                                    If BaseDeDonnees.glstBddSql IsNot Nothing AndAlso BaseDeDonnees.glstBddSql.Contains(BaseDeDonnees.SQLGetDbNameFromModule(ModuleTransmission.BDD)) Then
                                        DB = "SELECT SERV_EBICS.* FROM SERV_EBICS, SERVEUR WHERE SERV_EBICS.PROFIL_T_ALLER = 1 AND SERV_EBICS.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                                    Else
                                        DB = "SELECT SERV_EBICS.* FROM SERV_EBICS, SERVEUR WHERE SERV_EBICS.PROFIL_T_ALLER = True AND SERV_EBICS.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                                    End If

                                    Dim DT_Profil As DataTable = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)
                                    If DT_Profil.Rows.Count > 0 Then

                                        DB = "SELECT SERV_EBICS_PROFIL.* FROM SERV_EBICS_PROFIL, SERVEUR WHERE SERV_EBICS_PROFIL.NOM_PROFIL_SE = '_DEFAULT_' AND SERV_EBICS_PROFIL.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                                        Dim DTProfil_trans As DataTable = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)
                                        If DTProfil_trans.Rows.Count = 0 Then
                                            Classes_Teletransmission_EBICS.GestionExceptionEBICS(99999, "Le profil TRANSPORT n'a été trouvé pour effectuer l'opération " & .Nom_Operation)
                                        Else
                                            .ClsEBICS.Profil = "_DEFAULT_"
                                        End If
                                    End If
                            End Select


                            ' The profile chosen so far is looked up for this server. If it is not
                            ' found, the lookup falls back to "_DEFAULT_", and Profil is switched
                            ' to "_DEFAULT_" only when that row exists.
                            DB = "SELECT SERV_EBICS_PROFIL.* FROM SERV_EBICS_PROFIL, SERVEUR WHERE SERV_EBICS_PROFIL.NOM_PROFIL_SE = '" & Replace(.ClsEBICS.Profil, "'", "''") & "' AND SERV_EBICS_PROFIL.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                            DTProfil = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)
                            Dim NumProfil As Integer = DTProfil.Rows.Count
                            If NumProfil = 0 Then
                                DB = "SELECT SERV_EBICS_PROFIL.* FROM SERV_EBICS_PROFIL, SERVEUR WHERE SERV_EBICS_PROFIL.NOM_PROFIL_SE = '_DEFAULT_' AND SERV_EBICS_PROFIL.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                                DTProfil = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)
                                NumProfil = DTProfil.Rows.Count
                                If NumProfil > 0 Then
                                    .ClsEBICS.Profil = "_DEFAULT_"
                                End If
                            End If
                            ' Reached only when neither the named profile nor "_DEFAULT_" exists
                            ' for the server.
                            If NumProfil = 0 Then
                                Classes_Teletransmission_EBICS.GestionExceptionEBICS(99999, Traduire("Aucun profil n'a été trouvé pour effectuer l'opération") & " " & .Nom_Operation)
                            End If

                            ' User, partner and certificate settings all come from the first
                            ' matching profile row.
                            .ClsEBICS.UserId = DTProfil.Rows(0).Item("UserID")
                            .ClsEBICS.PartnerId = DTProfil.Rows(0).Item("PartnerId")
                            .ClsEBICS.Config_Cert_Auth = DTProfil.Rows(0).Item("Cert_Auth_config")
                            .ClsEBICS.Config_Cert_encr = DTProfil.Rows(0).Item("Cert_Encr_config")
                            .ClsEBICS.Config_Cert_Sign = DTProfil.Rows(0).Item("Cert_Sign_config")
                            ' A signature configuration containing "PKCS11;" gets its certificate
                            ' from CLSParamCertificat, built from that configuration string.
                            ' Otherwise the certificate stored in the Cert_Sign_X509 column is
                            ' used.
                            If InStr(.ClsEBICS.Config_Cert_Sign, "PKCS11;") > 0 Then
                                Dim ParamCertificat As New Classes_Teletransmission_EBICS.CLSParamCertificat(.ClsEBICS.Config_Cert_Sign)
                                .ClsEBICS.Cert_Sign_X509 = ParamCertificat.Certificate
                            Else
                                If IsDBNull(DTProfil.Rows(0).Item("Cert_Sign_X509")) = False Then _
                                .ClsEBICS.Cert_Sign_X509 = DTProfil.Rows(0).Item("Cert_Sign_X509")
                            End If

                            ' Each of these columns is optional. When it is DBNull, the matching
                            ' ClsEBICS member keeps whatever value it already had.
                            If IsDBNull(DTProfil.Rows(0).Item("Cert_Encr_X509")) = False Then _
                            .ClsEBICS.Cert_encr_X509 = DTProfil.Rows(0).Item("Cert_Encr_X509")
                            If IsDBNull(DTProfil.Rows(0).Item("Cert_Auth_X509")) = False Then _
                             .ClsEBICS.Cert_Auth_X509 = DTProfil.Rows(0).Item("Cert_Auth_X509")
                            If IsDBNull(DTProfil.Rows(0).Item("CERT_AUTH_CONFIG_NEW")) = False Then _
                            .ClsEBICS.Config_Cert_Auth_new = DTProfil.Rows(0).Item("CERT_AUTH_CONFIG_NEW")
                            If IsDBNull(DTProfil.Rows(0).Item("CERT_ENCR_CONFIG_NEW")) = False Then _
                            .ClsEBICS.Config_Cert_encr_new = DTProfil.Rows(0).Item("CERT_ENCR_CONFIG_NEW")
                            If IsDBNull(DTProfil.Rows(0).Item("CERT_SIGN_CONFIG_NEW")) = False Then _
                             .ClsEBICS.Config_Cert_Sign_new = DTProfil.Rows(0).Item("CERT_SIGN_CONFIG_NEW")
                        End If

                    Case "FTP"
                        ' Connection settings come from the first SERV_FTP row linked to the
                        ' server name.
                        Dim DB As String = "SELECT SERV_FTP.* FROM SERV_FTP, SERVEUR WHERE SERV_FTP.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                        Dim DT_SERV_FTP As DataTable = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)
                        With .Cls_Param_FTP
                            .HostAddress = DT_SERV_FTP.Rows(0).Item("URL")
                            .HostPort = DT_SERV_FTP.Rows(0).Item("PORT")
                            .Userlogin = DT_SERV_FTP.Rows(0).Item("LOGIN")
                            .Userpassword = DT_SERV_FTP.Rows(0).Item("MDP")
                            .Mode_connexion = DT_SERV_FTP.Rows(0).Item("MODE_CONNEXION")

                            ' OPE_FTP is joined to OPERATION by operation name to get its options
                            ' and its transfer direction.
                            DB = "SELECT OPE_FTP.*, OPERATION.SENS_TRANSFERT FROM OPE_FTP, OPERATION WHERE OPE_FTP.ID_OPERATION = OPERATION.ID_OPERATION AND OPERATION.NOM_OPERATION = '" & Replace(Operations(i).Nom_Operation, "'", "''") & "';"
                            Dim DT_OPE_FTP As DataTable = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)
                            ' USE_CODE_APPLICATION is compared as text, ignoring case. When it
                            ' reads true, the remote name is the file-name part of
                            ' CODE_APPLICATION. Otherwise it is the file-name part of the local
                            ' Nom_Fichier. For example, "C:\out\f.txt" gives "f.txt".
                            If CStr(DT_OPE_FTP.Rows(0).Item("USE_CODE_APPLICATION")).ToUpper = "TRUE" Then
                                .RemoteFileName = Path.GetFileName(DT_OPE_FTP.Rows(0).Item("CODE_APPLICATION"))
                            Else
                                .RemoteFileName = Path.GetFileName(dt_operations.Rows(i).Item("Nom_Fichier"))
                            End If

                            ' "A" means upload. Every other SENS_TRANSFERT value is treated as a
                            ' download.
                            If DT_OPE_FTP.Rows(0).Item("SENS_TRANSFERT") = "A" Then
                                .Sens = TSens.Upload
                            Else
                                .Sens = TSens.Download
                            End If
                        End With
                    Case "SWIFTNet"
                        Dim DB As String = "SELECT SERV_SWIFT.* FROM SERV_SWIFT, SERVEUR WHERE SERV_SWIFT.ID_SERVEUR = SERVEUR.ID_SERVEUR AND SERVEUR.NOM_SERVEUR = '" & Replace(.Nom_Serveur, "'", "''") & "';"
                        Dim DTServSwift As DataTable = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)
                        ' This query also joins SERV_SWIFT through the operation's server, so the
                        ' row carries both operation and server columns.
                        DB = "SELECT OPE_SWIFT.*, SERV_SWIFT.*, OPERATION.SENS_TRANSFERT FROM OPE_SWIFT, OPERATION, SERV_SWIFT WHERE OPE_SWIFT.ID_OPERATION = OPERATION.ID_OPERATION AND OPERATION.ID_SERVEUR = SERV_SWIFT.ID_SERVEUR AND OPERATION.NOM_OPERATION = '" & Replace(Operations(i).Nom_Operation, "'", "''") & "';"
                        Dim DT_OPE_Swift As DataTable = BaseDeDonnees.RecupererDonneesBase(DB, ModuleTransmission.ValeurModule, True)

                        ' SWIFTNet transfers carry an FTP-style parameter object too. A new one is
                        ' created here, and the remote name always comes from Nom_Fichier.
                        .Cls_Param_FTP = New CLS_Param_FTP
                        With .Cls_Param_FTP
                            .HostAddress = DTServSwift.Rows(0).Item("URL")
                            .HostPort = DTServSwift.Rows(0).Item("PORT")
                            .Userlogin = DTServSwift.Rows(0).Item("LOGIN")
                            .Userpassword = DTServSwift.Rows(0).Item("MDP")
                            .Mode_connexion = DTServSwift.Rows(0).Item("MODE_CONNEXION")
                            .RemoteFileName = Path.GetFileName(dt_operations.Rows(i).Item("Nom_Fichier"))
                            If DT_OPE_Swift.Rows(0).Item("SENS_TRANSFERT") = "A" Then
                                .Sens = TSens.Upload
                            Else
                                .Sens = TSens.Download
                            End If
                        End With

                        .Cls_Param_SWIFTNet = New CLS_Param_SWIFTNet
                        With .Cls_Param_SWIFTNet
                            .Responder = DT_OPE_Swift.Rows(0).Item("RESPONDER")
                            .Service = DT_OPE_Swift.Rows(0).Item("SERVICE")
                            .REQUEST_TYPE = DT_OPE_Swift.Rows(0).Item("REQUESTTYPE")
                            ' This fixed description is a default. A TRANSFERDESCRIPTION entry in
                            ' PARAM_DIVERS overrides it below.
                            .Transfer_Description = "Description Fichier"
                            .FileInfo = DT_OPE_Swift.Rows(0).Item("FILEINFO")
                            .Requester = DT_OPE_Swift.Rows(0).Item("REQUESTER")
                            .BIC = DT_OPE_Swift.Rows(0).Item("BIC")

                            If IsDBNull(DT_OPE_Swift.Rows(0).Item("PARAM_DIVERS")) = False Then
                                ' PARAM_DIVERS is parsed by Chaine. Its keys come back joined by
                                ' "|", and each key's value is read back through GetValeur.
                                Dim objChaine As New TurboDLL.General.Chaine(DT_OPE_Swift.Rows(0).Item("PARAM_DIVERS"))
                                Dim Cles As String() = Split(objChaine.GetCles, "|")
                                For Each cle In Cles
                                    Dim Value As String = objChaine.GetValeur(cle)
                                    ' Keys with an empty value are skipped, and keys not listed
                                    ' below are ignored. The matching properties therefore keep
                                    ' their defaults.
                                    If Value <> "" Then
                                        Select Case cle
                                            Case "COPYINDICATOR"
                                                .CopyIndicator = Value
                                            Case "FILEDESCRIPTION"
                                                .File_Description = Value
                                            Case "SIGN"
                                                .Sign = Value
                                            Case "SIGNATUREMETHOD"
                                                .SignatureMethod = Value
                                            Case "PRIORITY"
                                                .Priority = Value
                                            Case "ACKINDICATOR"
                                                .AckIndicator = Value
                                            Case "TRANSFERDESCRIPTION"
                                                .Transfer_Description = Value
                                            Case "ACKRESPONDER"
                                                .AckResponder = Value
                                            Case "ACKREQUESTTYPE"
                                                .AckRequestType = Value
                                            Case "AUTHNOTIFIND"
                                                .AuthNotifInd = Value
                                            Case "NONREPUDIATION"
                                                .NonRepudiation = Value
                                        End Select
                                    End If
                                Next
                            End If

                        End With

                End Select
                ' NUI is read from the GENERAL section of the INI file for every operation,
                ' whatever its server type. An empty string is used when the entry is absent.
                .Nui = General.LireFichierINI(IniFile, "GENERAL", "NUI", "")
            End With
        Next
        ' The array is returned in RELANCE order. The ETEBAC3 branch sets no IdOperation-specific
        ' fields, so the caller gets the -1 marker where no OPERATION row matched.
        Return Operations
    End Function
    ''' <summary>
    ''' Shows a message that may span several lines, adding one list entry per CRLF-separated line.
    ''' After each addition the last item is selected, so the newest line is highlighted.
    ''' </summary>
    Public Sub UpdateListBox(ByRef listbox As ListBoxControl, ByVal Message As String)
        Dim index As Integer = listbox.Items.Count - 1
        If index < 1 Then index = 1
        ' Only vbCrLf separates lines. A lone line feed stays inside a single entry, and an empty
        ' message adds one empty entry.
        Dim Str() As String = Split(Message, vbCrLf)
        For Each ele As String In Str
            listbox.Items.Add(ele)
            ' Selecting the last index also brings the newest entry into view.
            listbox.SelectedIndex = listbox.ItemCount - 1
        Next

    End Sub

End Module
