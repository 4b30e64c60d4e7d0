Namespace Global.TurboDLL
    ''' <summary>
    ''' Form created and disposed once at start to register the additional skins of the windows.
    ''' The DevExpress stand-in has no skins to register, so nothing more is done here.
    ''' </summary>
    Public Class FormSkin
        Inherits System.Windows.Forms.Form
    End Class
End Namespace
