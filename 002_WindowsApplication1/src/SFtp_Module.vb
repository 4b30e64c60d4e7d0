''' <summary>
''' Follows the same consent-then-transfer flow as the FTPS module, but goes over SFTP through
''' CLS_SFTP. Communication_SFTP waits on the shared dialog flag and does nothing more if the user
''' interrupted. Otherwise it passes the "OK" or "Erreur : ..." text from SFTP_Main to
''' UpdateRelance, which records the outcome for the operation.
''' </summary>
Module SFtp_Module
    Sub Communication_SFTP(ByRef FormEnCours As System.Windows.Forms.Form, ByVal Operation As TOperation)
        Dim ret As String
        ' Expéditeur - Demande d'autorisation auprès de l'utilisateur
        FrmDialogCommunication.gBlnAttenteForm = True
        FrmDialogCommunication.bgwCommunication.ReportProgress(TypeMessage.Interrogation_Utilisateur, New Object() {FormEnCours, True, Operation.Cls_Param_FTP.HostAddress})
        ' Polls every 100 ms while pumping messages, until gBlnAttenteForm is cleared elsewhere.
        Do While FrmDialogCommunication.gBlnAttenteForm = True
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop

        ' An interruption skips both the transfer and the UpdateRelance call.
        If Interruption_Utilisateur = True Then
            Exit Sub
        End If

        ret = SFTP_Main(Operation)
        ' Mise à jour de la relance à l'état affecter ou quelque chose de ce genre (coté expéditeur)
        UpdateRelance(Operation, ret)
    End Sub
    Function SFTP_Main(ByRef operation As TOperation) As String
        Dim SFTPClass As CLS_SFTP = Nothing

        Dim Params As CLS_Param_FTP
        Try
            Params = operation.Cls_Param_FTP
            SFTPClass = New CLS_SFTP(Params.HostAddress, Params.HostPort, Params.Userlogin, Params.Userpassword)
            SFTPClass.RemoteFileName = Params.RemoteFileName
            SFTPClass.Sens = Params.Sens
            SFTPClass.RemoteFileName = Params.RemoteFileName
            ' This clears only the local reference; the operation keeps its parameters.
            Params = Nothing

            With SFTPClass
                .Connect()
                If .Sens = CLS_SFTP.TSens.Upload Then
                    ' The local side here is always operation.Fichier; unlike FTPS_Main, the
                    ' LocalFileName from the parameters is not consulted.
                    .SendFile(operation.Fichier, .RemoteFileName)
                Else
                    .GetFile(operation.Fichier, .RemoteFileName)
                End If
            End With

            SFTP_Main = "OK"
        Catch ex As Exception
            SFTP_Main = "Erreur : " & ex.Message
        Finally
            ' Closes the session even when Connect or the transfer threw.
            If SFTPClass IsNot Nothing Then SFTPClass.Close()
        End Try
    End Function
End Module
