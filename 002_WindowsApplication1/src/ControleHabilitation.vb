Option Explicit On
Module ControleHabilitation
    ''' <summary>
    ''' Each index names a bit position read by Controle_Habilitation. From
    ''' Index_Virement_International on, these are Public fields rather than constants, so code
    ''' elsewhere could reassign them.
    ''' </summary>
    Public Const Index_Virement As Integer = 1
    Public Const Index_Virement_Europeen = 2
    Public Const Index_Effet = 3
    Public Const Index_Prelevement = 4
    Public Const Index_releve = 5
    Public Const Index_teletransmission = 6
    Public Const Index_TurboUpdate = 7
    Public Const Index_TeleMaintenance = 8
    Public Const Index_Fonctionnement_Reseau = 9
    Public Const Index_RTC As Integer = 10
    Public Const Index_Numeris = 11
    Public Const Index_IP = 12
    Public Const Index_IP_multibancaire = 13
    Public Index_Virement_International As Integer = 14
    Public Index_RLC As Integer = 15
    Public Index_MODE_VIDEO_COFACE As Integer = 16
    Public Index_MODE_PHOTO_COFACE As Integer = 17
    Public Index_ACTIFLOW As Integer = 18
    Public Index_SWIFT As Integer = 19
    Public Index_SCT As Integer = 20
    Public Index_SDD As Integer = 21
    Public Index_EBICS As Integer = 22
    Public Index_Parapheur As Integer = 23
    Public Index_SDD_B2B As Integer = 24
    Public index_Rapprochement As Integer = 25
    Public index_SWIFTNet As Integer = 26
    Public index_Convertisseur As Integer = 27
    Public index_Smartphone As Integer = 28
    Public index_Virements_Equilibrage As Integer = 29
    Public index_Placement_OPCVM As Integer = 30
    Public index_Pivot_BP As Integer = 31

    ' Renvoie vrai ou faux en fonction du numéro de série et de
    ' l'index du module
    Public Function Controle_Habilitation(ByVal Numero_Serie As String, ByVal Index_Module As Integer) As Boolean
        Try

            Dim valeur As String
            Dim Num_serie As String
            Dim NumSerie() As String

            ' Only the part before the first hyphen carries the rights. A serial with no hyphen is
            ' used whole.
            NumSerie = Numero_Serie.Split("-")
            Num_serie = NumSerie(0)

            Dim strBinary As String = DecToBin(Num_serie)

            ' Recherche de l'index dans la chaine binaire
            ' si 1, alors OK 
            ' Sinon Verrouillage
            valeur = Mid(strBinary, Index_Module + 1, 1)

            If valeur = "1" Then
                Return True
            End If

            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function DecToBin(ByVal DecNum As String) As String
        ' A non-digit character raises error 1010, which jumps to Exit_Err and returns Nothing, so
        ' Controle_Habilitation then answers False.
        On Error GoTo Exit_Err
        Dim DecBin As String = ""
        Dim Dec As Long, Pos As Integer
        For Pos = 1 To Len(DecNum)  ' Be sure Number is a POSITIVE WHOLE NUMBER
            If Asc(Mid(DecNum, Pos, 1)) < 48 Or Asc(Mid(DecNum, Pos, 1)) > 57 Then
                DecBin = ""
                Err.Raise(1010, "DecToBin", "Invalid Input")
            End If
        Next
        ' Bits are prepended starting from the lowest. For 6 the result grows 0, then 10, then
        ' 110, stopping once 2^Pos (8) exceeds the value. Both 0 and an empty string give 0.
        Pos = 0 : Dec = Val(DecNum)
        Do
            If Dec And 2 ^ Pos Then
                DecBin = "1" & DecBin
            Else
                DecBin = "0" & DecBin
            End If
            Pos = Pos + 1
        Loop Until 2 ^ Pos > Dec
        Return DecBin
Exit_Err:
    End Function

    Public Function Controle_Numero_serie(ByVal Numero_Serie As String) As Boolean

        Dim Num_serie As String
        Dim Chechsum_calcule As Integer, Chechsum_lu As Integer

        ' The last two characters are the expected checksum in decimal. A serial shorter than two
        ' characters makes Left throw, and non-digits in those two places make CInt throw; there
        ' is no handler here.
        Num_serie = Left(Numero_Serie, Numero_Serie.Length - 2)

        Chechsum_calcule = 0
        For i As Integer = 1 To Num_serie.Length - 1
            Chechsum_calcule = Chechsum_calcule + Asc(Mid(Num_serie, i, 1))
        Next

        Chechsum_calcule = Chechsum_calcule Mod 97

        Chechsum_lu = CInt(Right(Numero_Serie, 2))
        If Chechsum_calcule = Chechsum_lu Then
            Return True
        End If

        Return False

    End Function

End Module
