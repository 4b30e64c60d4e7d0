''' <summary>
''' Runs one FTP or FTPS file transfer for an operation, but only after the user has been asked to
''' allow it. Communication_FTPS signals the background worker and waits on the shared dialog flag.
''' It then calls FTPS_Main and passes the result text to UpdateRelance. FTPS_Main takes every
''' connection setting from the operation's Cls_Param_FTP and reports the outcome only through the
''' string it returns.
''' </summary>
Module Ftps
    Sub Communication_FTPS(ByRef FormEnCours As System.Windows.Forms.Form, ByVal Operation As TOperation)
        Dim ret As String
        ' Expéditeur - Demande d'autorisation auprès de l'utilisateur
        FrmDialogCommunication.gBlnAttenteForm = True
        FrmDialogCommunication.bgwCommunication.ReportProgress(TypeMessage.Interrogation_Utilisateur, New Object() {FormEnCours, True, Operation.Cls_Param_FTP.HostAddress})
        ' Sleeping 100 ms and pumping messages keeps this thread waiting without freezing the
        ' window, until other code sets gBlnAttenteForm back to False.
        Do While FrmDialogCommunication.gBlnAttenteForm = True
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop

        ' When the user refuses, neither the transfer nor UpdateRelance runs, so the operation is
        ' left untouched.
        If Interruption_Utilisateur = True Then
            Exit Sub
        End If

        ret = FTPS_Main(Operation)
        ' Mise à jour de la relance à l'état affecter ou quelque chose de ce genre (coté expéditeur)
        UpdateRelance(Operation, ret)
    End Sub
    Function FTPS_Main(ByRef operation As TOperation) As String
        Dim FTPS As CLSFTPS = Nothing
        Dim Params As CLS_Param_FTP
        Try
            Params = operation.Cls_Param_FTP
            FTPS = New CLSFTPS(Params.HostAddress, Params.HostPort, Params.Mode_connexion, Params.Userlogin, Params.Userpassword)
            FTPS.Sens = Params.Sens
            FTPS.RemoteFileName = Params.RemoteFileName

            FTPS.Connect()
            ' An empty local name falls back to the operation's own file, so callers may leave
            ' LocalFileName blank.
            If Params.LocalFileName = "" Then Params.LocalFileName = operation.Fichier
            If Params.Sens = TSens.Upload Then
                FTPS.SendFile(Params.LocalFileName, Params.RemoteFileName)
            Else
                FTPS.GetFile(Params.LocalFileName, Params.RemoteFileName)
            End If

            Params = Nothing

            FTPS_Main = "OK"
        Catch ex As Exception
            ' A failure becomes text starting with "Erreur : " rather than an exception, so
            ' callers test the returned string.
            FTPS_Main = "Erreur : " & ex.Message
        Finally
            ' Runs whether or not Connect or the transfer threw, as long as the client was built.
            If FTPS IsNot Nothing Then FTPS.Close()
        End Try
    End Function

End Module
