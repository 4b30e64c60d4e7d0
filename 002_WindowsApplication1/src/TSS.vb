''' <summary>
''' Decides whether a payment file may be sent. It runs up to two independent checks, and each can
''' only turn the starting True result to False. Both checks share one parapheur validator object,
''' so it is built at most once.
''' </summary>
Module TSS

    'Indique si le flux peut être envoyé (validation du parapheur et contrôle pays / montant)
    Public Function isFluxEnvoyable(ByVal strCheminCompletFichierPP As String) As Boolean
        Dim blnEnvoyable As Boolean = True
        Dim objParapheur As TurboDLL.ParapheurValideur.ClassParapheurValideur = Nothing

        If ControleHabilitation.Controle_Habilitation(Numero_Serie, ControleHabilitation.index_Smartphone) AndAlso TurboDLL.TSS.IsSuiteActive() Then
            Dim intIndex As Integer = -1
            Dim strMessage As String = Nothing
            objParapheur = New TurboDLL.ParapheurValideur.ClassParapheurValideur(strCheminCompletFichierPP, Nothing)
            If objParapheur.FluxValide = TurboDLL.ParapheurValideur.EtatValidationFlux.Valide Or objParapheur.FluxValide = TurboDLL.ParapheurValideur.EtatValidationFlux.SansValidation Then
                blnEnvoyable = True
            Else
                ' A failed validation blocks sending only when a validation service ID is set;
                ' "-1" leaves the result True.
                If Not (objParapheur.IDServiceValidation = "-1") Then
                    blnEnvoyable = False
                End If
            End If
        End If

        If TurboDLL.Acceuil.isControlePaysMontantActive() Then
            ' Reuse the validator from the first check when it ran; otherwise build it here.
            If objParapheur Is Nothing Then
                objParapheur = New TurboDLL.ParapheurValideur.ClassParapheurValideur(strCheminCompletFichierPP, Nothing)
            End If
            If Not TurboDLL.Acceuil.isFichierAutorise(objParapheur.Contenu_Fichier, Nothing) Then
                blnEnvoyable = False
            End If
        End If

        Return blnEnvoyable
    End Function

End Module
