Imports WindowsApplication1

Public Class IniFileTests

    ''' <summary>
    ''' bp_etew.ini is written and read through General.vb's INI functions with Windows' rules: the
    ''' program writes [Mode] and reads [MODE], and a missing key gives its default.
    ''' </summary>
    <Fact>
    Public Sub EcrireThenLireIgnoreTheCaseAndAMissingKeyGivesItsDefault()
        Dim ini As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini").Replace("/", "\")

        Assert.NotEqual(0L, General.EcrireFichierINI(ini, "Mode", "Type", "X28"))
        Assert.NotEqual(0L, General.EcrireFichierINI(ini, "MODE", "TYPE", "X32"))

        Assert.Equal("X32", General.LireFichierINI(ini, "MODE", "type"))
        Assert.Equal(1, File.ReadAllLines(ini.Replace("\", "/")).Count(Function(l) l.StartsWith("[Mode]")))
        Assert.Equal("10", General.LireFichierINI(ini, "Mode", "Temporisation", "10"))
    End Sub

End Class
