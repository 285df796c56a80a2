Imports Ralvolia

Public Class IniFileTests

    <Fact>
    Public Sub ReadsTheProgramsOwnFilesWhateverTheCaseAndFallsBackToTheDefault()
        Dim file As String = Path.GetTempFileName()
        ' The sample has a leading blank line, a space after = and a trailing space in a value.
        ' Reads must ignore the case of section and key, trim the value, and give the default for
        ' a missing key, section or file.
        IO.File.WriteAllText(file, vbLf & "[STOP_105]" & vbLf & "checked= Y" & vbLf & "displayedName=Bourdon 8 " & vbLf & vbLf & "[rank01]" & vbLf & "volume36=-4" & vbCrLf)
        Assert.Equal("Y", read_inifile.read_ini(file, "STOP_105", "checked", "N"))
        Assert.Equal("Bourdon 8", read_inifile.read_ini(file, "stop_105", "displayedname", ""))
        Assert.Equal("-4", read_inifile.read_ini(file, "RANK01", "VOLUME36", "-6"))
        Assert.Equal("-6", read_inifile.read_ini(file, "rank01", "volume96", "-6"))
        Assert.Equal("N", read_inifile.read_ini(file, "STOP_106", "checked", "N"))
        Assert.Equal("none", read_inifile.read_ini(file & ".missing", "rank01", "volume36", "none"))
    End Sub

End Class
