''' <summary>
''' Carries the caption, text, buttons and icon for a message box that
''' FormDialogCommunication.ShowModalMsgBoxDialog displays, as PKCS12_Change_Password does.
''' DialogResult is left for the displayed box to fill.
''' </summary>
Public Class ClsModalMsgBox
    Public strCaptionMsgbox As String
    Public StrContenuMsgBox As String
    Public MsgBoxButtons As MessageBoxButtons = MessageBoxButtons.OK
    Public IconMsgBox As MessageBoxIcon = MessageBoxIcon.Exclamation
    Public DialogResult As DialogResult

    Public Sub New(ByVal Titre As String, ByVal Message As String, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal icons As MessageBoxIcon = MessageBoxIcon.Exclamation)
        strCaptionMsgbox = Titre
        StrContenuMsgBox = Message
        MsgBoxButtons = Buttons
        IconMsgBox = icons
    End Sub

End Class
