Imports WindowsApplication1

Public Class IniFileTests

    <Fact>
    Public Sub EcrireThenLireGiveTheValueBackWhateverTheCaseOfSectionAndKey()
        Dim ini As String = NewIniFile()

        Assert.NotEqual(0L, General.EcrireFichierINI(ini, "Mode", "Type", "X28"))
        Assert.NotEqual(0L, General.EcrireFichierINI(ini, "X28", "PORT", "3"))
        Assert.NotEqual(0L, General.EcrireFichierINI(ini, "MODE", "TYPE", "X32"))

        Assert.Equal("X32", General.LireFichierINI(ini, "MODE", "type"))
        Assert.Equal("3", General.LireFichierINI(ini, "x28", "Port"))
        Assert.Equal(1, File.ReadAllLines(ini.Replace("\", "/")).Count(Function(l) l.StartsWith("[Mode]")))
    End Sub

    <Fact>
    Public Sub MissingKeySectionOrFileGivesTheDefault()
        Dim ini As String = NewIniFile()
        Assert.Equal("10", General.LireFichierINI(ini, "Mode", "Temporisation", "10"))
        General.EcrireFichierINI(ini, "Mode", "Type", "X28")
        Assert.Equal("10", General.LireFichierINI(ini, "Mode", "Temporisation", "10"))
        Assert.Equal("", General.LireFichierINI(ini, "Absente", "Type"))
    End Sub

    ''' <summary>A path, written with '\' as the program writes them, of an INI file not made yet.</summary>
    Private Shared Function NewIniFile() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini").Replace("/", "\")
    End Function

End Class
