Partial Public Module Communication
    ''' <summary>
    ''' One operation of the retry list (a RELANCE row), handed to the channel that runs it.
    ''' The EBICS and FTP settings are created with the operation so that they can be filled at once.
    ''' </summary>
    Public Class TOperation
        Public IdOperation As Integer = -1
        Public Fichier As String = ""
        Public Nom_Serveur As String = ""
        Public Nom_Operation As String = ""
        ''' <summary>
        ''' ETEBAC3, EBICS, FTP, SWIFTNet...
        ''' </summary>
        Public Type_Server As String = ""
        ''' <summary>
        ''' ETEBAC3 parameter card, 80 characters.
        ''' </summary>
        Public CarteParametre As String = ""
        Public AdresseTranspac As String = ""
        Public DonneesComplementaire As String = ""
        Public Nui As String = ""
        Public Fichier_Package_SwiftNet As String = ""
        Public ClsEBICS As New Classes_Teletransmission_EBICS.CLSEBICS
        Public Cls_Param_FTP As New CLS_Param_FTP
        Public Cls_Param_SWIFTNet As New CLS_Param_SWIFTNet
    End Class

    ''' <summary>
    ''' Codes a channel reports to the communication window (bgwCommunication.ReportProgress).
    ''' -3: the window runs the proxy detection with the {form, ask, address} it receives.
    ''' </summary>
    Public Enum TypeMessage
        Interrogation_Utilisateur = -3
    End Enum
End Module
