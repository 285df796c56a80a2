Imports Ralvolia

Public Class CodSettingsTests

    Private Shared Function SaveCod(ByVal name As String) As String
        Dim cod As String = Path.Combine(ProgramHost.HostFolders(), name & ".COD")
        ProgramHost.AnswerDialogs(Sub()
                                      ProgramHost.Main.menu_Organs.PerformClick()
                                      ProgramHost.Main.Menu_Save_Custom_Organ_Settings.PerformClick()
                                  End Sub, Sub(dialog) ProgramHost.TypeFileName(dialog, cod))
        Return cod
    End Function

    <Fact>
    Public Sub LoadingACodMadeWithAnotherPatternShowsThePatternAlertAndStartsANewOrgan()
        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick()
                             ProgramHost.Main.RadioButtonGreat.Checked = True
                             ProgramHost.Click(ProgramHost.Main.cb03)
                         End Sub)
        Dim cod As String = SaveCod("OtherPattern")
        Assert.Contains("RequiredPattern=Fenverex.Pat", File.ReadAllText(cod))

        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.MenuOpenStAnneMoseleyTemplate.PerformClick()
                             ProgramHost.Click(ProgramHost.Main.cb02)
                         End Sub)
        Dim shown = ProgramHost.AnswerDialogs(Sub() ProgramHost.Main.Menu_Load_Custom_Organ_Setting.PerformClick(),
                                              Sub(dialog)
                                                  If dialog.Text = "Open" Then ProgramHost.TypeFileName(dialog, cod) Else ProgramHost.PressOk(dialog)
                                              End Sub)
        Assert.True(shown.Any(Function(text) text.Contains("ALERT") AndAlso text.Contains("FENVEREX.PAT")), String.Join(vbLf, shown))
        Assert.False(structures.stopRank(Manuals.ii_Great, 1).boxChecked)
        Assert.Equal("StAnneMoseley.Pat", ProgramHost.OnUi(Function() ProgramHost.Main.patternName))
    End Sub

End Class
