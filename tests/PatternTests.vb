Imports Ralvolia

Public Class PatternTests

    ''' <summary>
    ''' Loads the default template and checks its name, button labels, colour, package and rank
    ''' values. It then loads the St Anne template and checks that its values replace the first
    ''' ones.
    ''' </summary>
    <Fact>
    Public Sub ShippedPatternsLabelTheRankButtonsAndASecondReplacesTheFirst()
        ProgramHost.OnUi(Sub() ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick())
        Assert.Equal("Fenverex.Pat", ProgramHost.OnUi(Function() ProgramHost.Main.TextBoxPatternName.Text))
        ' A rank button's label is its rank number, a space, then the rank name.
        Assert.Equal("1 Bourdon 16", ProgramHost.OnUi(Function() ProgramHost.Main.cb01.Text))
        Assert.Equal(Color.DarkGreen.ToArgb(), ProgramHost.OnUi(Function() ProgramHost.Main.cb01.ForeColor.ToArgb()))
        Assert.Equal("6 Carillon", ProgramHost.OnUi(Function() ProgramHost.Main.cb06.Text))
        Assert.Equal(1154, ProgramHost.OnUi(Function() ProgramHost.Main.PackageID(0)))
        Assert.Equal(-4, structures.stopRank(Manuals.ii_Great, 0).volume36)
        Assert.Equal(5, structures.stopRank(Manuals.iii_Swell, 2).pitch36)
        Assert.Equal(20, ProgramHost.OnUi(Function() ProgramHost.Main.stopTremulantAmp(0, 4)))

        ProgramHost.OnUi(Sub() ProgramHost.Main.MenuOpenStAnneMoseleyTemplate.PerformClick())
        Assert.Equal("1 Open Diapason 8", ProgramHost.OnUi(Function() ProgramHost.Main.cb01.Text))
        ' A slot with no rank in this pattern is labelled with a single space; this set holds 4
        ' ranks and one required package.
        Assert.Equal(" ", ProgramHost.OnUi(Function() ProgramHost.Main.cb05.Text))
        Assert.Equal(4, ProgramHost.OnUi(Function() ProgramHost.Main.nbrRankInTheSet))
        Assert.Equal(1, ProgramHost.OnUi(Function() ProgramHost.Main.requiredCount))
        Assert.Equal(10, ProgramHost.OnUi(Function() ProgramHost.Main.PackageID(0)))
    End Sub

    <Fact>
    Public Sub APersonalPatternChosenInTheFileDialogLoadsWithDefaultsForMissingKeys()
        Dim pat As String = Path.Combine(Path.GetTempPath(), "Personal-" & Guid.NewGuid().ToString("N") & ".Pat")
        ' The section names are in mixed case, there is a space after =, and there are no volume96
        ' or pitch96 keys. The colour #008000 gives 0, 128, 0.
        File.WriteAllText(pat, "[Required00]" & vbLf & "PackageID= 1" & vbLf & "Name=Own set" & vbLf &
                          "[RANK01]" & vbLf & "rankNumber=7" & vbLf & "rankName=Gedackt 8" & vbLf & "color=#008000" & vbLf & "sampleSet=000001" & vbLf)
        ProgramHost.AnswerDialogs(Sub() ProgramHost.Main.MenuOpenPersonalTemplate.PerformClick(),
                                  Sub(dialog) ProgramHost.TypeFileName(dialog, pat))
        ' patternName is the file name alone, not its full temp path.
        Assert.Equal(Path.GetFileName(pat), ProgramHost.OnUi(Function() ProgramHost.Main.patternName))
        Assert.Equal("7 Gedackt 8", ProgramHost.OnUi(Function() ProgramHost.Main.cb01.Text))
        Assert.Equal(Color.FromArgb(0, 128, 0).ToArgb(), ProgramHost.OnUi(Function() ProgramHost.Main.cb01.ForeColor.ToArgb()))
        Assert.Equal("Own set", ProgramHost.OnUi(Function() ProgramHost.Main.packageName(0)))
        ' The keys missing from the file fall back to -6 for volume96 and 0 for pitch96.
        Assert.Equal(-6, structures.stopRank(Manuals.ii_Great, 0).volume96)
        Assert.Equal(0, structures.stopRank(Manuals.ii_Great, 0).pitch96)
    End Sub

End Class
