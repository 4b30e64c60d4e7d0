Public Class clsDonneesAAfficherCommunication
    Private Shared instance As clsDonneesAAfficherCommunication
    Private Sub New()

    End Sub

    Public Shared Function getInstance() As clsDonneesAAfficherCommunication
        If IsNothing(instance) Then
            instance = New clsDonneesAAfficherCommunication()
        End If

        Return instance
    End Function

    Private objTypeMessageBox As MessageBoxIcon
    Public Property TypeMessageBox() As MessageBoxIcon

        Get
            TypeMessageBox = objTypeMessageBox
        End Get
        Set(ByVal Value As MessageBoxIcon)
            objTypeMessageBox = Value
        End Set

    End Property


    ' Tite du texte de la messagebox
    Private strTitleMessageBox As String = ""
    Public Property TitleMessageBox() As String

        Get
            TitleMessageBox = strTitleMessageBox
        End Get
        Set(ByVal Value As String)
            strTitleMessageBox = Value
        End Set

    End Property

    ' Texte de la messagebox
    Private strMessageBox As String = ""
    Public Property MessageBox() As String

        Get
            MessageBox = strMessageBox
        End Get
        Set(ByVal Value As String)
            strMessageBox = Value
        End Set

    End Property

    ' Texte de la label qui represente le message affiché
    Private strTextLblMessage As String = ""
    Public Property TextLblMessage() As String

        Get
            TextLblMessage = strTextLblMessage
        End Get
        Set(ByVal Value As String)
            strTextLblMessage = Value
        End Set

    End Property

    ' Texte de la label qui represente la taille du fichier
    Private strTextLblTailleFichier As String = ""
    Public Property TextLblTailleFichier() As String

        Get
            TextLblTailleFichier = strTextLblTailleFichier
        End Get
        Set(ByVal Value As String)
            strTextLblTailleFichier = Value
        End Set

    End Property

    ' Texte de la label qui represente le nombre d'enregistrement
    Private strTextNBEnregistrements As String = ""
    Public Property TextNBEnregistrements() As String

        Get
            TextNBEnregistrements = strTextNBEnregistrements
        End Get
        Set(ByVal Value As String)
            strTextNBEnregistrements = Value
        End Set

    End Property

    ' Texte de la label qui represente le nombre d'octets envoye
    Private strTextOctetsEnvoye As String = ""
    Public Property TextOctetsEnvoye() As String

        Get
            TextOctetsEnvoye = strTextOctetsEnvoye
        End Get
        Set(ByVal Value As String)
            strTextOctetsEnvoye = Value
        End Set

    End Property

    ' Texte de la label qui represente le sens de la transaction
    Private strTextSensTransaction As String = ""
    Public Property TextSensTransaction() As String

        Get
            TextSensTransaction = strTextSensTransaction
        End Get
        Set(ByVal Value As String)
            strTextSensTransaction = Value
        End Set

    End Property

    ' Texte de la label qui represente la taille de l'enregistrement
    Private strTextTailleEnreg As String = ""
    Public Property TextTailleEnreg() As String

        Get
            TextTailleEnreg = strTextTailleEnreg
        End Get
        Set(ByVal Value As String)
            strTextTailleEnreg = Value
        End Set

    End Property

    ' Texte a ajouter la listbox
    Private strAjoutTextLstMessage As String = ""
    Public Property AjoutTextLstMessage() As String

        Get
            AjoutTextLstMessage = strAjoutTextLstMessage
        End Get
        Set(ByVal Value As String)
            strAjoutTextLstMessage = Value
        End Set

    End Property

    Private strTextLabel1 As String = ""
    Public Property TextLabel1() As String

        Get
            TextLabel1 = strTextLabel1
        End Get
        Set(ByVal Value As String)
            strTextLabel1 = Value
        End Set

    End Property

    ' Remplace la listbox pr une nouvelle
    Private strTextUpdateListBox As String = ""
    Public Property TextUpdateListBox() As String

        Get
            TextUpdateListBox = strTextUpdateListBox
        End Get
        Set(ByVal Value As String)
            strTextUpdateListBox = Value
        End Set

    End Property

    Private intSelectionLstMessage As Integer = -1
    Public Property SelectionLstMessage() As Integer

        Get
            SelectionLstMessage = intSelectionLstMessage
        End Get
        Set(ByVal Value As Integer)
            intSelectionLstMessage = Value
        End Set

    End Property

    ' boolean qui détermine si le bouton annuler est actif
    Private blnEnableBtnAnnuler As Boolean = False
    Public Property EnableBtnAnnuler() As Boolean

        Get
            EnableBtnAnnuler = blnEnableBtnAnnuler
        End Get
        Set(ByVal Value As Boolean)
            blnEnableBtnAnnuler = Value
        End Set

    End Property


End Class
