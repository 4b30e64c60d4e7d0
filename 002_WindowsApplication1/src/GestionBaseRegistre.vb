''' <summary>
''' Reads data under HKEY_LOCAL_MACHINE. LireValue returns one value as text, and TestPresenceValue
''' reports whether a value name exists under a key. Both open the key read-only and return "" or
''' False when the key is missing. Any exception is shown in a message box titled Télétransmission
''' and turned into that same empty result.
''' </summary>
Module GestionBaseRegistre

    Dim strCleRegitreSoftware As String = "SOFTWARE"
    Public gstrCleRegistreNlleGamme As String

    Public Function LireValue(ByVal strChemin As String, ByVal strValue As String) As String
        Dim objRegistryKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strChemin, False)

        Try
            If Not (objRegistryKey Is Nothing) Then
                ' CStr turns any stored type, such as a string or a number, into text. A value
                ' name that does not exist under the key raises no error.
                LireValue = CStr(objRegistryKey.GetValue(strValue))
                objRegistryKey.Close()
            Else
                Return ""
            End If
        Catch objException As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(objException.Message, "Télétransmission")
            Return ""
        End Try

    End Function

    Public Function TestPresenceValue(ByVal strChemin As String, ByVal strValue As String) As Boolean
        Dim i As Integer = 0
        Dim objRegistryKey As Microsoft.Win32.RegistryKey
        Dim tabValueNames() As String
        Dim tabSubKeyNames As String


        Try
            objRegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strChemin, False)
            If Not (objRegistryKey Is Nothing) Then


                ' GetValueNames copies the names into an array, so the key can be closed before
                ' the loop reads them.
                tabValueNames = objRegistryKey.GetValueNames
                objRegistryKey.Close()
                ' The loop reads the array by position i, kept in step with the For Each. The
                ' first equal name returns True. A key with no values never enters the loop and
                ' returns False.
                For Each tabSubKeyNames In tabValueNames

                    If strValue = tabValueNames(i) Then Return True

                    i = i + 1

                Next

                Return False
            Else
                Return False
            End If

        Catch objException As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(objException.Message, "Télétransmission")
            Return False


        End Try


    End Function

End Module
