' Runs one EBICS exchange with a bank server for a TOperation, from certificate preparation
' through the protocol steps of its order type, and returns the outcome as text. EBICS_Main is the
' entry point. For every order type except HEV, it first prepares certificates, runs a BBAN/IBAN
' check and opens the shared ClsZALDALIX object through Initialize_Global_CLSEASEIT.
' Initialize_Global_CLSTeletransmissionEBICS then builds Global_CLSTeletransmissionEBICS, which
' every step function receives. Each step is taken from Ebics3Helper when the server version
' string is "3.0", and from the module functions otherwise. State travels through the public
' module fields, so both initialisers must run before the Select Case, and GblClsZALDALIX is
' closed in EBICS_Main's Finally block.
Imports System.Xml
Imports System.Xml.Schema
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports WindowsApplication1.Classes_Teletransmission_EBICS

Partial Public Module Classes_Teletransmission_EBICS

    ''' <summary>
    ''' Replaced by a new instance at each call of Initialize_Global_CLSTeletransmissionEBICS and
    ''' passed to every protocol step. EBICS_Main's Catch block reads its Liste_Erreurs and cr to
    ''' build the returned message.
    ''' </summary>
    Public Global_CLSTeletransmissionEBICS As CLSTeletransmissionEBICS
    Public bln_First_Auto_Valid As Boolean = False
    Public gbln_Mode_Debug As Boolean = False
    ''' <summary>
    ''' Shared across calls: Initialize_Global_CLSEASEIT creates a new instance only when this is
    ''' Nothing or its p member equals 0, and otherwise keeps the existing one. EBICS_Main's Finally
    ''' uses the same p test to decide whether to close it.
    ''' </summary>
    Public GblClsZALDALIX As ClsZALDALIX
    Public GlobalSchemaEBICS As System.Xml.Schema.XmlSchemaSet

    Public UrlEBICS As String
    Public GIntTimeout_Initialisation As Integer
    Private Const NB_OCTETS_MAX_DATA As Integer = 1000000
    Private Const NB_FICHIERS_MAX As Integer = 1000
    ''' <summary>
    ''' 1024 * 1024 evaluates to 1,048,576.
    ''' </summary>
    Public MAX_SEGMENT_SIZE As Long = 1024 * 1024
    Public MAX_RETRY_CLIENT As Integer = 5

    Public gListeClsPassword As New List(Of CLSPassword)
    Public GblnInitialisationEffectuee As Boolean = False


    ''' <summary>
    ''' Returns crToString(cr) when all steps finish. Any exception thrown inside the Try body is
    ''' caught and turned into returned text, so the caller receives a string rather than an
    ''' exception.
    ''' </summary>
    Public Function EBICS_Main(ByVal Operation As TOperation) As String
        ' Holds the return code of the latest step; every step is followed by a cr <> 0 test, so 0
        ' is the success value.
        Dim cr As Integer = 0

        Try

            MyNotification(1, 10003, 0, TurboDLL.General.Traduire("Télétransmission sur le serveur") & " " & Operation.Nom_Serveur)
            ' DoEvents lets the notification be processed by the UI before the blocking work below
            ' starts.
            Windows.Forms.Application.DoEvents()

            MyNotification(0, 10002, 0, TurboDLL.General.Traduire("Opération :") & " " & Operation.Nom_Operation)

            ' HEV skips certificate preparation, the BBAN/IBAN check and the opening of
            ' ClsZALDALIX. Initialize_Global_CLSTeletransmissionEBICS also builds no client object
            ' for HEV.
            If Operation.ClsEBICS.OrderType <> OrderTType.HEV Then

                'Initialisation des certificats l'objectif est d'avoir les certificats propre au client.
                If Operation.ClsEBICS.OrderType = OrderTType.INI Then
                    ' For INI, the certificates configured directly on Operation.ClsEBICS are
                    ' prepared.
                    cr = Initialisation_Certificat(Operation.ClsEBICS)
                    
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, TurboDLL.General.Traduire("Erreur lors de la génération des certificats"))
                    End If
                ElseIf Operation.ClsEBICS.OrderType = OrderTType.HCS Then
                    ' The temporary object carries the *_new configurations with UseRenew set, so
                    ' Initialisation_Certificat works on the renewal certificates while
                    ' Operation.ClsEBICS keeps its current ones until
                    ' Initialize_Global_CLSTeletransmissionEBICS swaps them temporarily.
                    Dim ClsEBICSTemp As New CLSEBICS
                    'Création d'un CLSEBICS temporaire afin de passer les nouveaux certificats
                    ClsEBICSTemp.Profil = Operation.ClsEBICS.Profil
                    ClsEBICSTemp.OrderType = OrderTType.HCS
                    ClsEBICSTemp.Config_Cert_Auth = Operation.ClsEBICS.Config_Cert_Auth_new
                    ClsEBICSTemp.Config_Cert_encr = Operation.ClsEBICS.Config_Cert_encr_new
                    ClsEBICSTemp.Config_Cert_Sign = Operation.ClsEBICS.Config_Cert_Sign_new
                    ClsEBICSTemp.UseRenew = True
                    cr = Initialisation_Certificat(ClsEBICSTemp)

                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, TurboDLL.General.Traduire("Erreur lors de la génération des certificats"))
                    End If
                End If

                ' Both flags are read again after the check, to choose between stopping with an
                ' exception and returning a message.
                Dim SansEffetDeBord = True
                Dim EstAutomatique = False
                Dim blnControleNON_OK As Boolean
                blnControleNON_OK = ControleValiditeBbanIban(Operation.Fichier, SansEffetDeBord, EstAutomatique)

                ' There are three outcomes. If the check passes, execution continues. If it fails
                ' with SansEffetDeBord False, the cause is stored in gstrCauseArret, the dialog is
                ' closed and an exception is thrown; the Catch below turns it into the return
                ' value. If it fails otherwise, a translated message is returned without
                ' contacting the server.
                If blnControleNON_OK = False AndAlso SansEffetDeBord = False Then
                    gstrCauseArret = "Erreurs de contrôle et interruption " & If(EstAutomatique, " automatique", " interruption par utilisateur")

                    ' InvokeRequired decides between closing the form directly and calling
                    ' CloseModal.
                    If Not FrmDialogCommunication.InvokeRequired Then
                        FrmDialogCommunication.Close()
                    Else
                        FrmDialogCommunication.CloseModal()
                    End If
                    Throw New System.Exception("Interruption " & If(EstAutomatique, " automatique", " interruption par utilisateur"))
                ElseIf blnControleNON_OK = False Then
                    Return TurboDLL.General.Traduire("Erreurs lors du contrôle préliminaire (incohérences BBAN ou IBAN)")
                End If
                MyNotification(0, 10002, 0, TurboDLL.General.Traduire("Chargement des certificats"))
                cr = Initialize_Global_CLSEASEIT(Operation)
                If cr <> 0 Then
                    ' At this point Global_CLSTeletransmissionEBICS still holds the object from
                    ' the previous EBICS_Main call, or Nothing on the first call, because it is
                    ' only rebuilt by the next step.
                    If Global_CLSTeletransmissionEBICS IsNot Nothing AndAlso Global_CLSTeletransmissionEBICS.Liste_Erreurs <> "" Then
                        GestionExceptionEBICS(cr, Global_CLSTeletransmissionEBICS.Liste_Erreurs)
                    Else
                        GestionExceptionEBICS(cr, TurboDLL.General.Traduire("Problème lors du chargement des certificats"))
                    End If
                End If
            End If

            ' Runs for every order type, HEV included. For FUL it builds the data segments, and
            ' for HCA/HCS/PUB it builds the client holding the new certificates.
            cr = Initialize_Global_CLSTeletransmissionEBICS(Operation)
            If cr <> 0 Then
                GestionExceptionEBICS(cr, "")
            End If

            MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Démarrage de la transaction EBICS"))

            'si c'est un 3.0 avec le format HAC on utilise l'ordre HAC
            If Operation.ClsEBICS.VersionServeurEBICS = "3.0" AndAlso Operation.ClsEBICS.FileFormat IsNot Nothing AndAlso Operation.ClsEBICS.FileFormat.ToUpper = "HAC" Then
                Operation.ClsEBICS.OrderType = OrderTType.HAC
            End If

            ' Each branch runs its steps in a fixed order, and a nonzero cr after any step is
            ' passed to GestionExceptionEBICS together with a message.
            Select Case Operation.ClsEBICS.OrderType

                Case OrderTType.INI
                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Envoi du certificat de signature"))
                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.INI(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = INI(Global_CLSTeletransmissionEBICS)
                    End If
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                Case OrderTType.HIA
                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Envoi des certificats de chiffrement et d'authentification"))
                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.HIA(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = HIA(Global_CLSTeletransmissionEBICS)
                    End If

                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If


                ' The upload has two phases: an initialisation request, then the transfer of the
                ' segments that Initialize_Global_CLSTeletransmissionEBICS placed in TabSegments.
                Case OrderTType.FUL

                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Initialisation de l'envoi du fichier"))

                    'MAJ 15/03/2018 pour envoi auto
                    If General.GMode_Service OrElse General.GMode_Depuis_TSS Then
                        If TurboDLL.SQLHelper.IsBaseSQL(Acces_Donnees.ListeModule.ModuleTSS.BDD) Then
                            Dim lstParam As New List(Of System.Data.SqlClient.SqlParameter)
                            lstParam.Add(New System.Data.SqlClient.SqlParameter("@ETAT_TELETRANS_AUTO", System.IO.Path.GetFileName(Global_CLSTeletransmissionEBICS.NomFichier)))
                            TurboDLL.BaseDeDonnees.ExecuterRequete("UPDATE AUTH_SEV2 SET ETAT_TELETRANS_AUTO = @ETAT_TELETRANS_AUTO", TurboDLL.AccesModules.ListeModule.ModuleTSS.BDD, True, Nothing, True, -1, lstParam)
                        Else
                            TurboDLL.BaseDeDonnees.ExecuterRequete("UPDATE AUTH_SEV2 SET ETAT_TELETRANS_AUTO = '" & Replace(System.IO.Path.GetFileName(Global_CLSTeletransmissionEBICS.NomFichier), "'", "''") & "'", TurboDLL.AccesModules.ListeModule.ModuleTSS.BDD, True, Nothing, True, -1, Nothing)
                        End If
                    End If

                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.BTU_INI(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = FUL_INI(Global_CLSTeletransmissionEBICS)
                    End If
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Transfert du fichier"))
                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.BTU_TRANSFER(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = FUL_TRANSFER(Global_CLSTeletransmissionEBICS)
                    End If
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                ' A download takes three steps in order: initialisation, transfer, then a receipt
                ' sent back to the bank.
                Case OrderTType.FDL

                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Démarrage de la réception du fichier"))
                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.BTD_INI(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = FDL_INI(Global_CLSTeletransmissionEBICS)
                    End If
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Réception du fichier"))
                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.BTD_TRANSFER(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = FDL_TRANSFER(Global_CLSTeletransmissionEBICS)
                    End If
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Envoi de l accusé de réception du fichier"))
                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.BTD_RECEIPT(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = RECEIPT(Global_CLSTeletransmissionEBICS)
                    End If
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                ' HAC has only the Ebics3Helper implementation; this branch is reached through the
                ' version 3.0 rewrite above or when OrderType is already HAC.
                Case OrderTType.HAC
                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Démarrage de la réception du HAC"))
                    cr = Ebics3Helper.HAC_INI(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Réception du HAC"))
                    cr = Ebics3Helper.HAC_TRANSFER(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                    MyNotification(1, 10002, 0, TurboDLL.General.Traduire("Envoi de l accusé de réception du HAC"))
                    cr = Ebics3Helper.HAC_RECEIPT(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If


                ' HEV uses the module function whatever the server version.
                Case OrderTType.HEV

                    cr = HEV(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                Case OrderTType.HPB
                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.HPB(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = HPB(Global_CLSTeletransmissionEBICS)
                    End If

                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                ' HPD, HTD, HKD and PTK each download and then send RECEIPT, using the module
                ' functions whatever the server version.
                Case OrderTType.HPD
                    cr = HPD(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If
                    cr = RECEIPT(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                Case OrderTType.HTD
                    cr = HTD(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If
                    cr = RECEIPT(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                Case OrderTType.HKD
                    cr = HKD(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If
                    cr = RECEIPT(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                Case OrderTType.PTK
                    cr = PTK(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If
                    cr = RECEIPT(Global_CLSTeletransmissionEBICS)
                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If
                ' Key renewal runs initialisation, then transfer. Both rely on ClientNew, which
                ' was built with the new certificate configurations during initialisation.
                Case OrderTType.HCA, OrderTType.HCS, OrderTType.PUB


                    'Télétransmission de "Key renewal"

                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.Key_Renewal_Initialisation(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = Key_Renewal_Initialisation(Global_CLSTeletransmissionEBICS)
                    End If

                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.Key_Renewal_Tranfer(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = Key_Renewal_Tranfer(Global_CLSTeletransmissionEBICS)
                    End If

                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If
                Case OrderTType.SPR
                    If Operation.ClsEBICS.VersionServeurEBICS = "3.0" Then
                        cr = Ebics3Helper.SPR(Global_CLSTeletransmissionEBICS)
                    Else
                        cr = SPR(Global_CLSTeletransmissionEBICS)
                    End If

                    If cr <> 0 Then
                        GestionExceptionEBICS(cr, "")
                    End If

                ' HVU, HVD, HVT, HVE and HVS run no step. Execution falls through to the final
                ' notification and returns crToString of cr as the earlier preparation steps left
                ' it.
                Case OrderTType.HVU

                Case OrderTType.HVD

                Case OrderTType.HVT

                Case OrderTType.HVE

                Case OrderTType.HVS


            End Select

            MyNotification(0, 10002, 0, TurboDLL.General.Traduire("Fin de la télétransmission"))

            Return crToString(cr)
        Catch ex As Exception

            ' The exception is logged once as is. When an error list exists, it is logged a second
            ' time with that list placed in front.
            Dim Msg As String = ex.Message & vbCrLf & ex.Source & vbCrLf & ex.StackTrace
            TurboDLL.GestionLogs.Ecrit_Log_Exception(Msg)

            If Global_CLSTeletransmissionEBICS IsNot Nothing AndAlso Global_CLSTeletransmissionEBICS.Liste_Erreurs IsNot Nothing AndAlso Global_CLSTeletransmissionEBICS.Liste_Erreurs <> "" Then
                Msg = Global_CLSTeletransmissionEBICS.Liste_Erreurs & vbCrLf & ex.Message & vbCrLf & ex.Source & vbCrLf & ex.StackTrace
                TurboDLL.GestionLogs.Ecrit_Log_Exception(Msg)

                MyNotification(0, 10002, 0, TurboDLL.General.Traduire("Fin de la télétransmission en erreur") & " " & vbCrLf & Global_CLSTeletransmissionEBICS.Liste_Erreurs)
                Windows.Forms.Application.DoEvents()

                If Global_CLSTeletransmissionEBICS.Liste_Erreurs <> "" Then
                    Return Global_CLSTeletransmissionEBICS.Liste_Erreurs
                Else
                    Return crToString(Global_CLSTeletransmissionEBICS.cr)
                End If
            Else
                ' Without an error list, the message, source and stack trace are both shown and
                ' returned.
                MyNotification(0, 10002, 0,
                           Now & " " & TurboDLL.General.Traduire("Fin de la télétransmission en erreur") & " " & ex.Message & vbCrLf & ex.Source & vbCrLf & ex.StackTrace)

                Return ex.Message & vbCrLf & ex.Source & vbCrLf & ex.StackTrace
            End If
        Finally
            ' GblClsZALDALIX is closed only when its p member is nonzero.
            If GblClsZALDALIX IsNot Nothing AndAlso GblClsZALDALIX.p <> 0 Then
                GblClsZALDALIX.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Operation is ByRef. The key-renewal branch temporarily replaces the certificate settings of
    ''' Operation.ClsEBICS and restores them before returning 0.
    ''' </summary>
    Public Function Initialize_Global_CLSTeletransmissionEBICS(ByRef Operation As TOperation) As Integer

        Try
            Global_CLSTeletransmissionEBICS = New CLSTeletransmissionEBICS
            Global_CLSTeletransmissionEBICS.Operation = Operation

            'On ne doit pas instancier le client depuis HEV
            If Operation.ClsEBICS.OrderType <> OrderTType.HEV Then
                ' A client (partner and user ids) is attached only when the order type is not HEV.
                Dim CLSEBICSClient As New CLSEBICSClient(Operation.ClsEBICS.PartnerId, Operation.ClsEBICS.UserId)
                Global_CLSTeletransmissionEBICS.Client = CLSEBICSClient
            End If

            ' The last argument is True only when the version string equals "3.0" exactly. Calling
            ' Equals on it requires VersionServeurEBICS to be non-Nothing here.
            Dim CLSEBICSBank As New CLSEBICSBank(Operation.ClsEBICS.HostId, Operation.ClsEBICS.URL, Operation.ClsEBICS.OrderType, Operation.ClsEBICS.VersionServeurEBICS.Equals("3.0"))
            Global_CLSTeletransmissionEBICS.Serveur = CLSEBICSBank

            Global_CLSTeletransmissionEBICS.OrderType = Operation.ClsEBICS.OrderType
            Global_CLSTeletransmissionEBICS.Parameters = Operation.ClsEBICS.Liste_Parameter
            Global_CLSTeletransmissionEBICS.FileFormat = Operation.ClsEBICS.FileFormat
            ' Generate_OrderData reads this name for FUL, and EBICS_Main uses it for the AUTH_SEV2
            ' update.
            Global_CLSTeletransmissionEBICS.NomFichier = Operation.Fichier

            Select Case Operation.ClsEBICS.OrderType

                Case OrderTType.FDL

                    ' A download requires Verification_Droits_T to accept the current profile
                    ' GProfil.
                    If Verification_Droits_T(GProfil) = False Then
                        GestionExceptionEBICS(99999, "Le profil " & GProfil & " n'est pas habilité à effectuer des télétransmissions")
                    End If

                Case OrderTType.FUL

                    ' An upload is refused unless isFluxEnvoyable accepts the file.
                    If isFluxEnvoyable(Operation.Fichier) = False Then
                        GestionExceptionEBICS(99999, "Le fichier n'a pas été validé, il ne peut être envoyé")
                    End If

                    Dim strmessage As String = ""

                    'mantis#222: signature sans certificat 
                    If TurboDLL.ParapheurValideur.Parapheur_fct_Parapheur_Active Then

                        ' Signature rules apply only when the parapheur is active, and the profile
                        ' must pass the rights check first. A signed flux gets OrderAttribute
                        ' OZHNN and "#OZHNN" for DATA_COMPL. An unsigned flux is rejected when
                        ' RecupParametrageEnvoiModeT is 0. Otherwise it is rejected when exactly
                        ' one signatory has signed; other counts continue with the attribute
                        ' unchanged.
                        If Not Verification_Droits_T(GProfil) Then
                            GestionExceptionEBICS(99999, "Le profil " & GProfil & " n'est pas habilité à transporter des ordres bancaires")
                        End If

                        Dim pp As New TurboDLL.ParapheurValideur.ClassParapheurValideur(Operation.Fichier, Nothing)

                        If pp.FluxSigne Then
                            Operation.ClsEBICS.OrderAttribute = OrderAttributeType.OZHNN
                            strmessage = "#OZHNN"
                        Else

                            If TurboDLL.ParapheurValideur.Parapheur_fct_RecupParametrageEnvoiModeT = 0 Then
                                GestionExceptionEBICS(99999, "Le fichier " & System.IO.Path.GetFileName(Operation.Fichier) & " n'est pas suffisamment signé")
                            Else
                                If pp.GetNbSignatairesAyantSigneLeFlux = 1 Then
                                    GestionExceptionEBICS(99999, "Le fichier " & System.IO.Path.GetFileName(Operation.Fichier) & " requiert deux signatures")
                                Else

                                End If
                            End If
                        End If
                    End If

                    ' Generate_OrderData returns the segments and the transaction key. The
                    ' segments are copied one by one into the global object's TabSegments, and
                    ' their count becomes NumSegmentsTotal, which drives the later transfer.
                    Dim OrderData As ClsEBICSOrderData = Generate_OrderData(Global_CLSTeletransmissionEBICS.NomFichier, Global_CLSTeletransmissionEBICS)
                    GC.Collect()
                    Global_CLSTeletransmissionEBICS.NumSegmentsTotal = OrderData.TabSegments.Count
                    Global_CLSTeletransmissionEBICS.TransactionKey = OrderData.TransactionKey

                    For i As Integer = 0 To OrderData.TabSegments.Count - 1
                        Global_CLSTeletransmissionEBICS.TabSegments.Add(OrderData.TabSegments(i))
                    Next

                    Dim OrderId As String = Global_CLSTeletransmissionEBICS.OrderId
                    ' Stores the global object's OrderId and the DATA_COMPL marker ("#OZHNN" or
                    ' empty) on the RELANCE row for this file and exercise gintIDEXE, with single
                    ' quotes doubled in both the id and the file name.
                    Dim REQUETE As String = "UPDATE RELANCE SET ORDERID = '" & Replace(OrderId, "'", "''") & "', DATA_COMPL = '" & strmessage & "'" _
                        & " WHERE NOM_FICHIER ='" & Replace(Operation.Fichier, "'", "''") & "'" _
                        & " AND IDEXE=" & gintIDEXE & ";"

                    Dim RS As DataTable = TurboDLL.BaseDeDonnees.RecupererDonneesBase(REQUETE, Acces_Donnees.ListeModule.ModuleTransmission.ValeurModule, True, Nothing, -1, Nothing, Nothing)

                Case OrderTType.HCA, OrderTType.HCS, OrderTType.PUB

                    ' The current instance is closed because GblClsZALDALIX is about to be
                    ' replaced by one opened on the new certificates.
                    GblClsZALDALIX.Close()

                    ' Saves the current certificate configurations and signing certificate so they
                    ' can be put back once the new set has been opened.
                    Dim AnciensCertificats As New CLSEBICS

                    AnciensCertificats.Config_Cert_Auth = Operation.ClsEBICS.Config_Cert_Auth
                    AnciensCertificats.Config_Cert_encr = Operation.ClsEBICS.Config_Cert_encr
                    AnciensCertificats.Config_Cert_Sign = Operation.ClsEBICS.Config_Cert_Sign
                    AnciensCertificats.Cert_Sign_X509 = Operation.ClsEBICS.Cert_Sign_X509

                    Operation.ClsEBICS.Config_Cert_Auth = Operation.ClsEBICS.Config_Cert_Auth_new
                    Operation.ClsEBICS.Config_Cert_encr = Operation.ClsEBICS.Config_Cert_encr_new
                    Operation.ClsEBICS.Config_Cert_Sign = Operation.ClsEBICS.Config_Cert_Sign_new

                    ' The signing certificate loaded from the new configuration becomes
                    ' Cert_Sign_X509 while the new set is active on Operation.
                    Dim signNew As New CLSParamCertificat(Operation.ClsEBICS.Config_Cert_Sign)

                    Operation.ClsEBICS.Cert_Sign_X509 = signNew.Certificate

                    Operation.ClsEBICS.UseRenew = True

                    ' Opening ClsZALDALIX with UseRenew True on the new configurations must
                    ' succeed. A nonzero cr is passed on with its LastError.
                    GblClsZALDALIX = New ClsZALDALIX(Operation, "SIG", True)
                    If GblClsZALDALIX.cr <> 0 Then
                        GestionExceptionEBICS(GblClsZALDALIX.cr, GblClsZALDALIX.LastError)
                    End If

                    Dim CLSEBICSClientNew As New CLSEBICSClient(Operation.ClsEBICS.PartnerId, Operation.ClsEBICS.UserId)

                    CLSEBICSClientNew.Config_Cert_Auth = Operation.ClsEBICS.Config_Cert_Auth_new
                    CLSEBICSClientNew.Config_Cert_Encr = Operation.ClsEBICS.Config_Cert_encr_new
                    CLSEBICSClientNew.Config_Cert_Sign = Operation.ClsEBICS.Config_Cert_Sign_new

                    Global_CLSTeletransmissionEBICS.ClientNew = CLSEBICSClientNew

                    ' After the new instance is closed, the old settings are restored and UseRenew
                    ' is cleared, so the reopening below uses the current certificates again.
                    GblClsZALDALIX.Close()

                    Operation.ClsEBICS.Config_Cert_Auth = AnciensCertificats.Config_Cert_Auth
                    Operation.ClsEBICS.Config_Cert_encr = AnciensCertificats.Config_Cert_encr
                    Operation.ClsEBICS.Config_Cert_Sign = AnciensCertificats.Config_Cert_Sign
                    Operation.ClsEBICS.Cert_Sign_X509 = AnciensCertificats.Cert_Sign_X509

                    Operation.ClsEBICS.UseRenew = False

                    ' Reopens the shared object on the restored settings through
                    ' Initialize_Global_CLSEASEIT, which creates an instance only when
                    ' GblClsZALDALIX is Nothing or its p equals 0.
                    Dim crReouverture As Integer = Initialize_Global_CLSEASEIT(Operation)
                    If crReouverture <> 0 Then
                        GestionExceptionEBICS(crReouverture, GblClsZALDALIX.LastError)
                    End If

            End Select

            Return 0
        Catch ex As Exception
            GestionExceptionEBICS(99999, ex.Message)
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Creates a ClsZALDALIX for the operation only when none is held or its p member equals 0, and
    ''' returns that instance's cr. Otherwise it keeps the existing instance and returns 0.
    ''' </summary>
    Public Function Initialize_Global_CLSEASEIT(ByRef Operation As TOperation) As Integer
        If GblClsZALDALIX Is Nothing OrElse GblClsZALDALIX.p = 0 Then
            GblClsZALDALIX = New ClsZALDALIX(Operation, "SIG", True)
            Return GblClsZALDALIX.cr
        Else
            Return 0
        End If
    End Function
End Module
