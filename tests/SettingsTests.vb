Imports Ralvolia

''' <summary>
''' Console, stop and appearance settings of FormMain: the fields the CODF writers read, and the
''' .COD file where it writes them.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' The default template and a full reset fix the stops and rank names used below. The Swell is
    ''' added and made active before cb03 is clicked, so that stop and every setting after it belong
    ''' to the Swell entry stopRank(2, 2) that the later asserts read.
    ''' </summary>
    <Fact>
    Public Sub DivisionalsSwellBoxTruncationAndTremulantOfTheActiveStopReachTheCodf()
        ProgramHost.OnUi(Sub()
                             Dim m = ProgramHost.Main
                             m.MenuOpenDefaultTemplate.PerformClick()
                             m.MenuResetAll.PerformClick()
                             m.CheckBox_Add_Swell.Checked = True
                             m.RadioButtonSwell.Checked = True
                             ProgramHost.Click(m.cb03)
                             ' NumericSwell sets the Swell's divisional count, while enclosure,
                             ' swell box, truncation and tremulant model apply to the stop just
                             ' clicked; picking Trumpet8 shows tremulant code 3 on LabelTremulant.
                             m.NumericSwell.Value = 5
                             m.CheckBoxIsEnclosed.Checked = True
                             m.NumericSwellBox.Value = 3
                             m.NumericTruncation.Value = 2
                             m.RadioButtonTremTrumpet8.Checked = True
                         End Sub)
        Assert.Equal("3", ProgramHost.OnUi(Function() ProgramHost.Main.LabelTremulant.Text))

        ' Button_create_ODF writes the CODF as text into FormODF's RTB; parsing it as XML lets
        ' each assert read a single element of the division or rank it concerns.
        ProgramHost.OnUi(Sub() ProgramHost.Main.Button_create_ODF.PerformClick())
        Dim codf = Xml.Linq.XDocument.Parse(ProgramHost.OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormODF.RTB.Text))
        ' The Swell division is found by DivisionCode 2, and its divisional count must be the 5
        ' set on NumericSwell.
        Dim swell = codf.Descendants("division").First(Function(d) CStr(d.Element("DivisionCode")) = "2")
        Assert.Equal("5", CStr(swell.Element("CustomDisplay1_Divisionals_NumberDisplayed")))
        ' The rank is named by stop number and rank name, as in "3 Flute 4". With swell box 3 and
        ' enclosure on, its closed-box attenuation at note 36 is expected to be 20, and truncation
        ' 2, tremulant code 3 and the Trumpet8 waveform folder are written as chosen.
        Dim flute = codf.Descendants("rank").First(Function(r) CStr(r.Element("Name")) = "3 Flute 4")
        Assert.Equal("20", CStr(flute.Element("Encl_FiltParamWhenClsdForPipeMIDINoteNum036_OverallAttnDb")))
        Assert.Equal("2", CStr(flute.Element("ReverbTailTruncation_ModeCode")))
        Assert.Equal("3", CStr(flute.Element("Trem_TremulantCode")))
        Assert.Equal("TremulantWaveforms/Trumpet8", CStr(flute.Element("Trem_WaveformSampleFileFolder")))
        ' Assert.Single requires exactly one tremulant object with code 3 in the whole CODF.
        Assert.Single(codf.Descendants("tremulant"), Function(t) CStr(t.Element("TremulantCode")) = "3")

        ' "None" takes the stop off its manual's tremulant.
        ProgramHost.OnUi(Sub() ProgramHost.Main.RadioButtonNoTremulant.Checked = True)
        ' Choosing no tremulant clears both the tremulant ID and the model of the stop's entry,
        ' and empties the label.
        Assert.Equal(0S, structures.stopRank(2, 2).tremulantID)
        Assert.Equal(0S, structures.stopRank(2, 2).tremulantModel)
        Assert.Equal("", ProgramHost.OnUi(Function() ProgramHost.Main.LabelTremulant.Text))

        ' Unticking "enclosed" takes the stop out of its swell box.
        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.CheckBoxIsEnclosed.Checked = False
                             ProgramHost.Main.Button_create_ODF.PerformClick()
                         End Sub)
        ' After unticking, enclosure is 0 and the swell box selector is disabled. The rank still
        ' carries an EnclosureCode element, but it is empty: CStr of a missing element gives
        ' Nothing, which would fail the comparison with "".
        Assert.Equal(0, structures.stopRank(2, 2).enclosure)
        Assert.False(ProgramHost.OnUi(Function() ProgramHost.Main.NumericSwellBox.Enabled))
        codf = Xml.Linq.XDocument.Parse(ProgramHost.OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormODF.RTB.Text))
        flute = codf.Descendants("rank").First(Function(r) CStr(r.Element("Name")) = "3 Flute 4")
        Assert.Equal("", CStr(flute.Element("Encl_EnclosureCode")))
    End Sub

    ''' <summary>
    ''' The percussive box must show and change the flag of the rank of the last stop touched,
    ''' whether that stop was ticked, unticked or only right-clicked, and only that rank's flag may
    ''' reach the CODF.
    ''' </summary>
    <Fact>
    Public Sub PercussiveFollowsTheRankTickedUntickedOrRightClicked()
        ProgramHost.OnUi(Sub()
                             Dim m = ProgramHost.Main
                             m.MenuOpenDefaultTemplate.PerformClick()
                             m.MenuResetAll.PerformClick()
                             m.RadioButtonGreat.Checked = True
                             ' The pattern's percussive Carillon, clicked twice.
                             ProgramHost.Click(m.cb06)
                             ProgramHost.Click(m.cb06)
                         End Sub)
        ' After two clicks on cb06, its rank, index 5, stays percussive and the box shows it.
        Assert.True(structures.Rank(5).isPercussive)
        Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.CheckBoxIsPercussive.Checked))

        ProgramHost.OnUi(Sub()
                             Dim m = ProgramHost.Main
                             ProgramHost.Click(m.cb01)
                             ' Ticking and then clearing the box while cb01's stop is current must
                             ' leave rank 0 not percussive, as the CODF check at the end confirms.
                             m.CheckBoxIsPercussive.Checked = True
                             m.CheckBoxIsPercussive.Checked = False
                             ' A right click on the Montre after the Carillon.
                             ProgramHost.Click(m.cb06)
                             ProgramHost.Click(m.cb02, MouseButtons.Right)
                         End Sub)
        ' The right-clicked Montre's entry on the Great, stopRank(1, 1), must not take the
        ' Carillon's percussive flag.
        Assert.False(structures.stopRank(1, 1).isPercu)
        ProgramHost.OnUi(Sub()
                             Dim m = ProgramHost.Main
                             ' Clicking cb02 and cb01 again before creating must not change any
                             ' rank's percussive flag.
                             ProgramHost.Click(m.cb02)
                             ProgramHost.Click(m.cb01)
                             m.Button_create_ODF.PerformClick()
                         End Sub)
        Assert.False(structures.Rank(0).isPercussive)
        Dim codf = Xml.Linq.XDocument.Parse(ProgramHost.OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormODF.RTB.Text))
        ' Ranks are matched by the suffix " " & rankName because the CODF name starts with the
        ' stop number; ranks 0 and 1 must be written "N" and the Carillon's rank 5 "Y".
        Dim percussive = Function(rank As Integer) CStr(codf.Descendants("rank").First(Function(r) CStr(r.Element("Name")).EndsWith(" " & structures.Rank(rank).rankName)).Element("IsPercussive"))
        Assert.Equal({"N", "N", "Y"}, {percussive(0), percussive(1), percussive(5)})
    End Sub

    ''' <summary>
    ''' Without loading the template again, cb05 is ticked on the Swell with the Salicet4 model
    ''' chosen, and the menu item then puts every Swell stop entry on tremulant 3.
    ''' </summary>
    <Fact>
    Public Sub TremulantOnAllTheSwellPutsEverySwellRankOnTheSwellTremulantKeepingAChosenModel()
        ProgramHost.OnUi(Sub()
                             Dim m = ProgramHost.Main
                             m.MenuResetAll.PerformClick()
                             m.RadioButtonSwell.Checked = True
                             ProgramHost.Click(m.cb05)
                             m.RadioButtonTremSalicet4.Checked = True
                             ' The item toggles, so it is first switched off when already ticked;
                             ' the next click then always switches it on.
                             If m.menuAllSwellWithTremulant.Checked Then m.menuAllSwellWithTremulant.PerformClick()
                             m.menuAllSwellWithTremulant.PerformClick()
                         End Sub)
        ' Each stop index of the Swell, 0 to nbr_Of_Ranks - 1, must get tremulant ID 3. Index 4,
        ' the stop of cb05, keeps the model 4 chosen through Salicet4, while every other index
        ' gets model 1.
        For r As Integer = 0 To structures.nbr_Of_Ranks - 1
            Assert.Equal(3S, structures.stopRank(2, r).tremulantID)
            Assert.Equal(If(r = 4, 4S, 1S), structures.stopRank(2, r).tremulantModel)
        Next
        ' The same index on the Great stays at 0, so only the Swell is changed.
        Assert.Equal(0S, structures.stopRank(1, 4).tremulantID)

        ' Turning the item off unticks it and leaves the tremulants as they are.
        ProgramHost.OnUi(Sub() ProgramHost.Main.menuAllSwellWithTremulant.PerformClick())
        Assert.False(ProgramHost.OnUi(Function() ProgramHost.Main.menuAllSwellWithTremulant.Checked))
        ' Tremulant ID 3 stays on the Swell after the item is switched off.
        Assert.Equal(3S, structures.stopRank(2, 0).tremulantID)
    End Sub

    ''' <summary>
    ''' Each choice (the 30 gap, the Georgia font and the fifth label picture) must set the field
    ''' the CODF writers read, tick its own item and untick the previous one.
    ''' </summary>
    <Fact>
    Public Sub DrawstopSpacingFontAndLabelStyleSetWhatTheCodfWritersReadAndTickTheirChoice()
        ProgramHost.OnUi(Sub()
                             Dim m = ProgramHost.Main
                             m.MenuYGap30.PerformClick()
                             m.Menu_Font_Georgia.PerformClick()
                             ProgramHost.Click(m.PictureBoxLabel5)
                         End Sub)
        Assert.Equal(Tuple.Create(30, "Georgia"), ProgramHost.OnUi(Function() Tuple.Create(ProgramHost.Main.knob_Y_Gap, ProgramHost.Main.drawstopFontName)))
        ' The fifth label picture sets labelstyle to 45.
        Assert.Equal(45S, structures.labelstyle)
        Assert.True(ProgramHost.OnUi(Function()
                                         Dim m = ProgramHost.Main
                                         ' Only the chosen label picture takes a Fixed3D border;
                                         ' the others, such as PictureBoxLabel4, go to None.
                                         Return m.MenuYGap30.Checked AndAlso Not m.MenuYGap10.Checked AndAlso m.Menu_Font_Georgia.Checked AndAlso Not m.Menu_Font_Verdana.Checked AndAlso
                                                m.PictureBoxLabel5.BorderStyle = BorderStyle.Fixed3D AndAlso m.PictureBoxLabel4.BorderStyle = BorderStyle.None
                                     End Function))
        ' Back to the start choices, for the CODF other tests create.
        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.MenuYGap10.PerformClick()
                             ProgramHost.Main.Menu_Font_Verdana.PerformClick()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Each sample-rate item sets its own code: MenuSampleRate22 gives 3, 48 gives 1, 96 gives 4
    ''' and 44 gives 2. The 44 item runs last, so code 2 stays set afterwards.
    ''' </summary>
    <Fact>
    Public Sub EachSampleRateItemSetsItsCodeAndTicksItself()
        Dim m = ProgramHost.OnUi(Function() ProgramHost.Main)
        For Each choice In {Tuple.Create(m.MenuSampleRate22, 3), Tuple.Create(m.MenuSampleRate48, 1), Tuple.Create(m.MenuSampleRate96, 4), Tuple.Create(m.MenuSampleRate44, 2)}
            ProgramHost.OnUi(Sub() choice.Item1.PerformClick())
            Assert.Equal(choice.Item2, ProgramHost.OnUi(Function() m.sampleRate))
            ' Comparing with a one-item array fails if any other item is still checked, so each
            ' click must untick the rest.
            Assert.Equal({choice.Item1}, ProgramHost.OnUi(Function() m.MenuSampleRateToolStrip.DropDownItems.Cast(Of ToolStripMenuItem).Where(Function(i) i.Checked).ToArray()))
        Next
    End Sub

    ''' <summary>
    ''' Distinct over the windEnabled value of every manual yields one value only when all manuals
    ''' agree. The expected value is "Y" with the item off, "N" once it is ticked, and "Y" again
    ''' after a second click.
    ''' </summary>
    <Fact>
    Public Sub StrongWindFlowTurnsTheDivisionsWindModelOffThenBackOn()
        ProgramHost.OnUi(Sub() ProgramHost.Main.MenuResetAll.PerformClick())
        Dim winds = Function() Enumerable.Range(0, structures.nbr_of_manuals).Select(Function(j) structures.manual(j).windEnabled).Distinct().ToArray()
        ' The item toggles, so it is cleared first when an earlier test left it ticked.
        ProgramHost.OnUi(Sub() If ProgramHost.Main.menuStrongWindFlow.Checked Then ProgramHost.Main.menuStrongWindFlow.PerformClick())
        Assert.Equal({"Y"}, winds())
        ProgramHost.OnUi(Sub() ProgramHost.Main.menuStrongWindFlow.PerformClick())
        Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.menuStrongWindFlow.Checked))
        Assert.Equal({"N"}, winds())
        ProgramHost.OnUi(Sub() ProgramHost.Main.menuStrongWindFlow.PerformClick())
        Assert.Equal({"Y"}, winds())
    End Sub

    ''' <summary>
    ''' Choir is added and made active, its seventh stop ticked and 7 divisionals set; MenuResetAll
    ''' must then untick stopRank(4, 6), deactivate manual 4 and zero its divisionals.
    ''' </summary>
    <Fact>
    Public Sub ResetAllGivesBackTheStartState()
        ProgramHost.OnUi(Sub()
                             Dim m = ProgramHost.Main
                             m.CheckBox_Add_Choir.Checked = True
                             m.RadioButtonChoir.Checked = True
                             ProgramHost.Click(m.cb07)
                             m.NumericChoir.Value = 7
                             m.MenuResetAll.PerformClick()
                         End Sub)
        Assert.False(structures.stopRank(4, 6).boxChecked)
        Assert.False(structures.manual(4).is_Actived)
        Assert.Equal(0, structures.manual(4).numberOfDivisionals)
        ' The tuple reads four UI values in one call: the Choir box cleared, NumericChoir at 0,
        ' the total stops "0" and activeManual back to 1.
        Assert.Equal(Tuple.Create(False, 0D, "0", 1), ProgramHost.OnUi(Function() Tuple.Create(ProgramHost.Main.CheckBox_Add_Choir.Checked, ProgramHost.Main.NumericChoir.Value, ProgramHost.Main.TextBoxNbTotalStops.Text, ProgramHost.Main.activeManual)))
    End Sub

End Class
