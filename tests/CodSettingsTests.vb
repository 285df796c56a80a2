Imports Ralvolia

Public Class CodSettingsTests

    ''' <summary>
    ''' Saves the current organ settings through the Organs menu, typing a .COD path in the host's
    ''' folder into the save dialog, and returns that path for later loading.
    ''' </summary>
    Public Shared Function SaveCod(ByVal name As String) As String
        Dim cod As String = Path.Combine(ProgramHost.HostFolders(), name & ".COD")
        ProgramHost.AnswerDialogs(Sub()
                                      ProgramHost.Main.menu_Organs.PerformClick()
                                      ProgramHost.Main.Menu_Save_Custom_Organ_Settings.PerformClick()
                                  End Sub, Sub(dialog) ProgramHost.TypeFileName(dialog, cod))
        Return cod
    End Function

    ''' <summary>
    ''' Loads a .COD from the Organs menu of started (by default the program's FormMain), pressing
    ''' OK on any message; returns the messages' texts.
    ''' </summary>
    Public Shared Function LoadCod(ByVal cod As String, Optional ByVal started As Global.Ralvolia.FormMain = Nothing) As List(Of String)
        Return ProgramHost.AnswerDialogs(Sub() Call If(started, ProgramHost.Main).Menu_Load_Custom_Organ_Setting.PerformClick(),
                                         Sub(dialog)
                                             ' The file dialog is told apart by its "Open" title;
                                             ' any other dialog, such as the pattern alert, gets
                                             ' OK so loading can go on and its text is returned.
                                             If dialog.Text = "Open" Then ProgramHost.TypeFileName(dialog, cod) Else ProgramHost.PressOk(dialog)
                                         End Sub)
    End Function

    <Fact>
    Public Sub LoadingACodMadeWithAnotherPatternShowsThePatternAlertAndStartsANewOrgan()
        ProgramHost.OnUi(Sub()
                             ' The default template plus a ticked Great stop gives a .COD whose
                             ' RequiredPattern differs from the template loaded next.
                             ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick()
                             ProgramHost.Main.RadioButtonGreat.Checked = True
                             ProgramHost.Click(ProgramHost.Main.cb03)
                         End Sub)
        Dim cod As String = SaveCod("OtherPattern")
        ' The saved file names the pattern the organ was built on; loading compares it with the
        ' current pattern.
        Assert.Contains("RequiredPattern=Fenverex.Pat", File.ReadAllText(cod))
        Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.registerFormDisplayed))

        ProgramHost.OnUi(Sub()
                             ' Another template changes the current pattern, and the ticked cb02
                             ' shows whether loading keeps or clears the present stops.
                             ProgramHost.Main.MenuOpenStAnneMoseleyTemplate.PerformClick()
                             ProgramHost.Click(ProgramHost.Main.cb02)
                         End Sub)
        Dim shown = LoadCod(cod)
        Assert.True(shown.Any(Function(text) text.Contains("ALERT") AndAlso text.Contains("FENVEREX.PAT")), String.Join(vbLf, shown))
        ' The stop ticked before loading is now off, so the mismatch starts a new organ instead of
        ' applying the file's stops.
        Assert.False(structures.stopRank(Manuals.ii_Great, 1).boxChecked)
        ' The current pattern stays; the file's pattern is not adopted.
        Assert.Equal("StAnneMoseley.Pat", ProgramHost.OnUi(Function() ProgramHost.Main.patternName))

        ' Right after the start no pattern is loaded yet: the same alert.
        shown = ProgramHost.OnUi(Function() ProgramHost.NewStart(Function(started) LoadCod(cod, started)))
        Assert.True(shown.Any(Function(text) text.Contains("ALERT") AndAlso text.Contains("FENVEREX.PAT")), String.Join(vbLf, shown))
    End Sub

    <Fact>
    Public Sub SavedOrganSettingsComeBackAfterResetAll()
        ProgramHost.OnUi(Sub()
                             Dim main = ProgramHost.Main
                             main.MenuOpenDefaultTemplate.PerformClick()
                             main.MenuResetAll.PerformClick()
                             main.CheckBox_Add_Swell.Checked = True
                             main.TextBoxKeySwell.Text = "56"
                             ' Setting Text in code raises no focus events, so the lost-focus
                             ' handler that takes the key count is raised by hand.
                             ProgramHost.Raise(main.TextBoxKeySwell, "OnLostFocus")
                             main.RadioButtonGreat.Checked = True
                             ProgramHost.Click(main.cb01)
                             main.TrackBarVolume36.Value = -10
                             ' Setting Value in code does not raise Scroll, so the handler that
                             ' stores the volume is raised directly.
                             ProgramHost.Raise(main.TrackBarVolume36, "OnScroll")
                             main.TextBoxPitch36.Text = "12"
                             main.RadioButtonTranspo5.Checked = True
                             main.CheckBoxIsEnclosed.Checked = True
                             main.RadioButtonTremFlute8.Checked = True
                             main.RadioButtonSwell.Checked = True
                             ProgramHost.Click(main.cb03)
                             main.TextBoxPitch96.Text = "-20"
                             main.CheckBoxCoupler16.Checked = True
                             main.RectangleWoodMenuItem.PerformClick()
                             ' Building the CODF gives the first text and the knob layout that
                             ' later steps compare against.
                             main.Button_create_ODF.PerformClick()
                         End Sub)
        Dim knobX As Integer = structures.stopKnob(1).x
        Dim firstCodf As String = ProgramHost.OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormODF.RTB.Text)
        ' The organ ID is kept so it can be typed again after the reload.
        Dim organId As String = ProgramHost.OnUi(Function() ProgramHost.Main.TextBoxUniqueID.Text)
        Dim cod As String = SaveCod("RoundTrip")
        ProgramHost.OnUi(Sub() ProgramHost.Main.MenuResetAll.PerformClick())
        ' The reset clears the Great stop, so the asserts after loading prove the file brought it
        ' back.
        Assert.False(structures.stopRank(Manuals.ii_Great, 0).boxChecked)

        ' Here only the open dialog is answered, because no alert is expected when the pattern
        ' matches.
        ProgramHost.AnswerDialogs(Sub() ProgramHost.Main.Menu_Load_Custom_Organ_Setting.PerformClick(), Sub(dialog) ProgramHost.TypeFileName(dialog, cod))
        Assert.True(structures.manual(Manuals.iii_Swell).is_Actived)
        Assert.Equal(56, structures.manual(Manuals.iii_Swell).numberOfKeys)
        With structures.stopRank(Manuals.ii_Great, 0)
            Assert.True(.boxChecked)
            Assert.Equal(-10, .volume36)
            Assert.Equal(12, .pitch36)
            ' Settings come back as the stored codes, not as control states: the fifth
            ' transposition button reads back as 700.
            Assert.Equal(700, .transpo)
            Assert.Equal(2, .enclosure)
            Assert.Equal(2, .tremulantID)
            Assert.Equal(1, .tremulantModel)
        End With
        Assert.True(structures.stopRank(Manuals.iii_Swell, 2).boxChecked)
        Assert.Equal(-20, structures.stopRank(Manuals.iii_Swell, 2).pitch96)
        Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.CheckBoxCoupler16.Checked))
        ' The knob style chosen by the rectangle wood menu item comes back as code 5.
        Assert.Equal(5, structures.knobSelectedStyle)
        ' Knob positions are restored to the same layout as before the save.
        Assert.Equal(knobX, structures.stopKnob(1).x)

        ' The same organ ID typed again, a new CODF is the first one.
        ProgramHost.OnUi(Sub()
                             ' OnLeave is raised by hand so that the retyped ID is taken as if the
                             ' user had left the box.
                             ProgramHost.Main.TextBoxUniqueID.Text = organId
                             ProgramHost.Raise(ProgramHost.Main.TextBoxUniqueID, "OnLeave")
                             ProgramHost.Main.Button_create_ODF.PerformClick()
                         End Sub)
        ' With the same settings and organ ID, the new CODF matches the first one text for text.
        Assert.Equal(firstCodf, ProgramHost.OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormODF.RTB.Text))

        ' A coupler ticked since is unticked by loading the file again.
        ProgramHost.OnUi(Sub() ProgramHost.Main.CheckBoxCoupler17.Checked = True)
        ProgramHost.AnswerDialogs(Sub() ProgramHost.Main.Menu_Load_Custom_Organ_Setting.PerformClick(), Sub(dialog) ProgramHost.TypeFileName(dialog, cod))
        Assert.False(ProgramHost.OnUi(Function() ProgramHost.Main.CheckBoxCoupler17.Checked))
        Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.CheckBoxCoupler16.Checked))
    End Sub

End Class
