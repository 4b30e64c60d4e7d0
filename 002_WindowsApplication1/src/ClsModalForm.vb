''' <summary>
''' Packages the inputs for one of four dialog kinds and hands them to a FormDialogCommunication,
''' which displays the matching form. Each constructor fills only the fields its kind needs, such as
''' the CLSEBICS instance, the HPB string or the list of problem messages, and leaves the rest at
''' Nothing or False. ShowDialog hands the object over, blocks the calling thread until the form's
''' gBlnAttenteForm flag drops, and then returns whatever DialogResult holds.
''' </summary>
Public Class ClsModalForm
    Enum Type_Form
        TypeFormGenerationCertificat = 1
        TypeFormHPBValidation = 2
        TypeFormSynchronisationMotDePasse = 3
        TypeFormAnalyseFichier = 4
    End Enum

    ''' <summary>
    ''' Starts as None, so ShowDialog returns None unless the displayed form writes a result into
    ''' this field before gBlnAttenteForm is cleared.
    ''' </summary>
    Public DialogResult As DialogResult = System.Windows.Forms.DialogResult.None
    Public Formulaire As Type_Form
    Private MainForm As FormDialogCommunication
    Public MyCLSEBICS As Classes_Teletransmission_EBICS.CLSEBICS = Nothing
    Public MyCLSTeletransmissionEBICS As Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS = Nothing
    Public StrHPB As String
    Public lstProbleme As List(Of String)
    Public blnIgnore As Boolean
    Public SignaturePassword As String

    Public Sub New(ByVal _Formulaire As Type_Form, ByRef _MyCLSEBICS As Classes_Teletransmission_EBICS.CLSEBICS, ByRef _SignaturePassword As String, ByRef _MainForm As FormDialogCommunication)
        Formulaire = _Formulaire
        MainForm = _MainForm
        MyCLSEBICS = _MyCLSEBICS
        SignaturePassword = _SignaturePassword
    End Sub

    Public Sub New(ByVal _Formulaire As Type_Form, ByRef _MyCLSEBICS As Classes_Teletransmission_EBICS.CLSEBICS, ByRef _MainForm As FormDialogCommunication)
        Formulaire = _Formulaire
        MainForm = _MainForm
        MyCLSEBICS = _MyCLSEBICS
    End Sub

    Public Sub New(ByVal _Formulaire As Type_Form, ByRef _MyCLSTeletransmissionEBICS As Classes_Teletransmission_EBICS.CLSTeletransmissionEBICS, ByRef _StrHPB As String, ByRef _MainForm As FormDialogCommunication)
        Formulaire = _Formulaire
        MainForm = _MainForm
        MyCLSTeletransmissionEBICS = _MyCLSTeletransmissionEBICS
        StrHPB = _StrHPB
    End Sub

    Public Sub New(ByVal _Formulaire As Type_Form, ByRef _lstProbleme As List(Of String), ByVal _blnIgnore As Boolean, ByRef _MainForm As FormDialogCommunication)
        Formulaire = _Formulaire
        MainForm = _MainForm
        lstProbleme = _lstProbleme
        blnIgnore = _blnIgnore
    End Sub

    Public Function ShowDialog() As DialogResult
        MainForm.ShowModalFormDialog(Me)
        ' Polls every 100 ms. The flag is read from MainForm, so the wait ends only when that form
        ' clears it, and it never ends if the flag stays True.
        Do While MainForm.gBlnAttenteForm
            Threading.Thread.Sleep(100)
        Loop
        Return DialogResult
    End Function

End Class
