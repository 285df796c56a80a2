Imports System.Text.RegularExpressions
Imports Ralvolia

Public Class ToolWindowTests

    ''' <summary>The program's default form instances; they belong to the UI thread, so read this in OnUi.</summary>
    Private Shared ReadOnly Property Forms As Global.Ralvolia.My.MyProject.MyForms
        Get
            Return Global.Ralvolia.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' With only the first stop ticked, the created organ's preview must show that drawstop where
    ''' stopKnob(0) places it. Moving it down one Grid step in the preview, closing, and creating
    ''' again must write the new y as the first stop's position in the CODF.
    ''' </summary>
    <Fact>
    Public Sub PreviewShowsTheCreatedOrganAndAMovedDrawstopLandsInTheNextCodf()
        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick()
                             ProgramHost.Main.MenuResetAll.PerformClick()
                             ProgramHost.Click(ProgramHost.Main.cb01)
                             ProgramHost.Main.Button_create_ODF.PerformClick()
                             ProgramHost.Main.ButtonFastControl.PerformClick()
                         End Sub)
        ' My.Forms returns the same default FastControl instance while it stays open, so preview
        ' keeps pointing at the window ButtonFastControl opened.
        Dim preview = ProgramHost.OnUi(Function() Forms.FastControl)
        Dim pieces = ProgramHost.OnUi(Function() preview.Controls.OfType(Of PictureBox)().ToList())
        ' Drawstop pieces carry AccessibleName "DRAWSTOP" and a Tag counting stops from 1, so Tag
        ' 1 is the picture of stopKnob(0), named by its displayedName.
        Dim knob = pieces.First(Function(p) p.AccessibleName = "DRAWSTOP" AndAlso CInt(p.Tag) = 1)
        Assert.True(ProgramHost.OnUi(Function() preview.Visible))
        Assert.Equal(New Point(structures.stopKnob(0).x, structures.stopKnob(0).y), knob.Location)
        Assert.Equal(structures.stopKnob(0).displayedName, knob.Name)
        ' Two MANUAL pieces are expected for this template.
        Assert.Equal(2, pieces.Where(Function(p) p.AccessibleName = "MANUAL").Count())

        ' The expected y is computed before the move: one Grid step below stopKnob(0)'s current y.
        Dim movedY As Integer = structures.stopKnob(0).y + structures.Grid
        ProgramHost.OnUi(Sub()
                             preview.MoveDrawstopDown.PerformClick()
                             preview.CloseTheWindowToolStripMenuItem1.PerformClick()
                             ProgramHost.Main.Button_create_ODF.PerformClick()
                         End Sub)
        Dim codf As String = ProgramHost.OnUi(Function() Forms.FormODF.RTB.Text)
        ' The lazy [\s\S]*? stops at the first CustomDisplay1_PosPixels_Y after the first <stop>,
        ' which is the first stop's; -? lets a negative position match too.
        Assert.Equal(movedY.ToString, Regex.Match(codf, "<stop>[\s\S]*?<CustomDisplay1_PosPixels_Y>(-?\d+)<").Groups(1).Value)
    End Sub

    ''' <summary>
    ''' With two drawstops shown, a background click places the selected piece, not the one hovered
    ''' last, and updates both its picture box and its stopKnob entry; the other stop keeps its
    ''' place. In the example, the click at (305, 405) lands the piece at (300, 400).
    ''' </summary>
    <Fact>
    Public Sub PreviewPlacesTheClickedPieceWhereTheBackgroundIsClickedAndAHiddenStopMovesNoOther()
        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick()
                             ProgramHost.Main.MenuResetAll.PerformClick()
                             ProgramHost.Click(ProgramHost.Main.cb01)
                             ProgramHost.Click(ProgramHost.Main.cb02)
                             ProgramHost.Main.Button_create_ODF.PerformClick()
                             ProgramHost.Main.ButtonFastControl.PerformClick()
                         End Sub)
        Dim preview = ProgramHost.OnUi(Function() Forms.FastControl)
        ' The helper searches by Tag on each call, so it finds the new picture boxes once the
        ' window is reopened.
        Dim drawstop = Function(number As Integer) ProgramHost.OnUi(Function() preview.Controls.OfType(Of PictureBox)().First(Function(p) p.AccessibleName = "DRAWSTOP" AndAlso CInt(p.Tag) = number))
        Dim first = drawstop(1)
        Dim second = drawstop(2)
        ' secondAt records the second stop's start, to prove later that neither its picture box
        ' nor stopKnob(1) moved.
        Dim secondAt As Point = second.Location

        ' A click on a piece the mouse has not rested on yet selects that piece.
        ProgramHost.OnUi(Sub() ProgramHost.Click(first))
        ' The selection shows in the window title as the stop name in upper case.
        Assert.Contains(first.Name.ToUpper, ProgramHost.OnUi(Function() preview.Text))
        ' The selected piece is placed, not the one the mouse rested on last.
        ProgramHost.OnUi(Sub()
                             ' Hovering the second stop after selecting the first must not change
                             ' which piece is placed.
                             ProgramHost.Raise(second, "OnMouseHover")
                             ProgramHost.ClickWithTheMouse(preview, New Point(305, 405))
                         End Sub)
        Assert.Equal(New Point(300, 400), ProgramHost.OnUi(Function() first.Location))
        ' The move reaches stopKnob(0) as well as the picture box, and stopKnob is what the next
        ' CODF and the next preview read.
        Assert.Equal({300, 400}, {structures.stopKnob(0).x, structures.stopKnob(0).y})
        Assert.Equal(secondAt, ProgramHost.OnUi(Function() second.Location))
        Assert.Equal({secondAt.X, secondAt.Y}, {structures.stopKnob(1).x, structures.stopKnob(1).y})

        ' In a new window with nothing selected, a background click only asks for a selection.
        ProgramHost.OnUi(Sub()
                             preview.CloseTheWindowToolStripMenuItem1.PerformClick()
                             ProgramHost.Main.ButtonFastControl.PerformClick()
                         End Sub)
        preview = ProgramHost.OnUi(Function() Forms.FastControl)
        second = drawstop(2)
        ' AnswerDialogs collects the text of each dialog shown and answers it with OK. The fresh
        ' window has nothing selected, so the click must show one message asking for a selection
        ' and move nothing.
        Dim shown = ProgramHost.AnswerDialogs(Sub()
                                                  ProgramHost.Raise(second, "OnMouseHover")
                                                  ProgramHost.ClickWithTheMouse(preview, New Point(505, 305))
                                              End Sub, AddressOf ProgramHost.PressOk)
        Assert.True(shown.Count = 1 AndAlso shown(0).Contains("select an object first"), String.Join(vbLf, shown))
        Assert.Equal(secondAt, ProgramHost.OnUi(Function() second.Location))

        ' A stop placed at x = 0 is hidden when the window opens again; a group move then moves
        ' each shown stop's own entry.
        ProgramHost.OnUi(Sub()
                             ' Placing the first stop with a click at (5, 405) puts it at x 0 and
                             ' y 400.
                             ProgramHost.Click(drawstop(1))
                             ProgramHost.ClickWithTheMouse(preview, New Point(5, 405))
                             preview.CloseTheWindowToolStripMenuItem1.PerformClick()
                             ProgramHost.Main.ButtonFastControl.PerformClick()
                         End Sub)
        preview = ProgramHost.OnUi(Function() Forms.FastControl)
        ' On reopening, only the drawstop tagged 2 is shown, since the first stop sits at x 0.
        Assert.Equal({2}, ProgramHost.OnUi(Function() preview.Controls.OfType(Of PictureBox)().Where(Function(p) p.AccessibleName = "DRAWSTOP").Select(Function(p) CInt(p.Tag)).ToArray()))
        ProgramHost.OnUi(Sub() preview.MoveDrawstopDown.PerformClick())
        ' The group move leaves the hidden stop's entry at (0, 400) and moves only stopKnob(1) one
        ' Grid step down, so each shown picture updates its own entry.
        Assert.Equal({0, 400}, {structures.stopKnob(0).x, structures.stopKnob(0).y})
        Assert.Equal({secondAt.X, secondAt.Y + structures.Grid}, {structures.stopKnob(1).x, structures.stopKnob(1).y})
        ' The preview is closed so later tests start without it.
        ProgramHost.OnUi(Sub() preview.CloseTheWindowToolStripMenuItem1.PerformClick())
    End Sub

    ''' <summary>
    ''' The tuning tool compares two pitches and applies the result to the active stop: 415 against
    ''' 440 shows "102", and swapping them shows "-102".
    ''' </summary>
    <Fact>
    Public Sub TuningResultOf415Against440IsAddedToTheActiveStopsPitchBoxes()
        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick()
                             ProgramHost.Click(ProgramHost.Main.cb01)
                             ProgramHost.Main.ButtonTuningTool.PerformClick()
                         End Sub)
        ' The active stop's pitches are read before the result is applied, so the check adds 102
        ' to those earlier values.
        Dim active = ProgramHost.OnUi(Function() structures.stopRank(ProgramHost.Main.activeManual, 0))
        Dim tuning = ProgramHost.OnUi(Function() Forms.FormTuning)
        Assert.True(ProgramHost.OnUi(Function() tuning.Visible))
        ProgramHost.OnUi(Sub()
                             tuning.NumericUpDown1.Value = 415
                             tuning.NumericUpDown2.Value = 440
                         End Sub)
        Assert.Equal("102", ProgramHost.OnUi(Function() tuning.LabelResult.Text))
        ' A sampleset 1 tuned higher needs the correction that lowers it.
        ProgramHost.OnUi(Sub()
                             tuning.NumericUpDown1.Value = 440
                             tuning.NumericUpDown2.Value = 415
                         End Sub)
        Assert.Equal("-102", ProgramHost.OnUi(Function() tuning.LabelResult.Text))
        ' The values end at 415 against 440 again, so the result applied below is 102.
        ProgramHost.OnUi(Sub()
                             tuning.NumericUpDown2.Value = 440
                             tuning.NumericUpDown1.Value = 415
                         End Sub)

        ' Menu_ResultInDetune36And96 adds the result to pitch36 and pitch96 of stop 0 on the
        ' active manual, and shows the new pitch36 in TextBoxPitch36.
        ProgramHost.OnUi(Sub() tuning.Menu_ResultInDetune36And96.PerformClick())
        Assert.Equal((active.pitch36 + 102).ToString, ProgramHost.OnUi(Function() ProgramHost.Main.TextBoxPitch36.Text))
        Assert.Equal(active.pitch36 + 102, ProgramHost.OnUi(Function() structures.stopRank(ProgramHost.Main.activeManual, 0).pitch36))
        Assert.Equal(active.pitch96 + 102, ProgramHost.OnUi(Function() structures.stopRank(ProgramHost.Main.activeManual, 0).pitch96))
    End Sub

    ''' <summary>
    ''' A package definition file in folder 001234 fills the pattern maker's six fields once that
    ''' folder is chosen. Add This Set then writes a required section numbered by iSetCounter and
    ''' raises the counter by one.
    ''' </summary>
    <Fact>
    Public Sub APackageDefinitionFileFillsThePatternMakerAndAddThisSetWritesARequiredSection()
        Dim folder As String = Path.Combine(ProgramHost.HostFolders(), "OrganInstallationPackages", "001234")
        Directory.CreateDirectory(folder)
        File.WriteAllLines(Path.Combine(folder, "packageID001234.InstallationPackageDefinition.Hauptwerk.xml"),
                           {"<?xml version=""1.0"" encoding=""UTF-8""?>", "<Hauptwerk FileFormat=""InstallationPackageDefinition"" FileFormatVersion=""4.0"">",
                            "<_General>", vbTab & "<Name>Test Organ</Name>", vbTab & "<ShortName>Test</ShortName>", vbTab & "<SupplierName>Test Supplier</SupplierName>",
                            vbTab & "<PackageSupplierID>77</PackageSupplierID>", vbTab & "<PackageVersion>1.2.3</PackageVersion>", "</_General>", "</Hauptwerk>"})
        ProgramHost.OnUi(Sub() ProgramHost.Main.CreateIniFileToolStripMenuItem.PerformClick())
        Dim maker = ProgramHost.OnUi(Function() Forms.FormCreatePat)
        Assert.True(ProgramHost.OnUi(Function() maker.Visible))
        ' The folder dialog is answered with the package folder; the package ID 001234 matches
        ' both the folder name and the file name.
        ProgramHost.AnswerDialogs(Sub() maker.ButtonSelectSampleSet.PerformClick(), Sub(dialog) ProgramHost.ChooseFolder(dialog, folder))
        Assert.Equal({"001234", "Test Organ", "Test", "77", "Test Supplier", "1.2.3"},
                     ProgramHost.OnUi(Function() {maker.TextBox_iPackageID, maker.TextBox_iName, maker.TextBox_iShortName, maker.TextBox_iSupplierID, maker.TextBox_iSupplierName, maker.TextBox_iVersion}.Select(Function(t) t.Text).ToArray()))

        ' The counter is read first because the section number depends on it: with 3,
        ' ToString("00") gives the header "[required03]".
        Dim setNumber As Integer = ProgramHost.OnUi(Function() ProgramHost.Main.iSetCounter)
        ProgramHost.OnUi(Sub() maker.Button_AddThisSet.PerformClick())
        ' Lines are joined by vbLf, and PackageVersion is written as MinimumVersion.
        Assert.Contains("[required" & setNumber.ToString("00") & "]" & vbLf & "PackageID=001234" & vbLf & "Name=Test Organ" & vbLf & "ShortName=Test" & vbLf &
                        "SupplierID=77" & vbLf & "SupplierName=Test Supplier" & vbLf & "MinimumVersion=1.2.3" & vbLf, ProgramHost.OnUi(Function() maker.iniRTB.Text))
        Assert.Equal(setNumber + 1, ProgramHost.OnUi(Function() ProgramHost.Main.iSetCounter))
    End Sub

    ''' <summary>
    ''' An 800 by 600 JPEG in the background_images folder of package 001154, loaded through the
    ''' CustomImg window, must become background 6, set the screen size and reach the CODF by its
    ''' relative path.
    ''' </summary>
    <Fact>
    Public Sub ACustomImageBecomesBackgroundSixAndSetsTheScreenSize()
        Dim images As String = Path.Combine(ProgramHost.HostFolders(), "OrganInstallationPackages", "001154", "background_images")
        Directory.CreateDirectory(images)
        Dim imageFile As String = Path.Combine(images, "Mine.jpg")
        Using picture As New Bitmap(800, 600)
            picture.Save(imageFile, Imaging.ImageFormat.Jpeg)
        End Using
        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick()
                             ProgramHost.Main.MenuCustomImg.PerformClick()
                         End Sub)
        Dim window = ProgramHost.OnUi(Function() Forms.CustomImg)
        Assert.True(ProgramHost.OnUi(Function() window.Visible))
        ' Chosen by its name in the folder the dialog opens, as a user does.
        ProgramHost.AnswerDialogs(Sub() window.ButtonLoadImage.PerformClick(), Sub(dialog) ProgramHost.TypeFileName(dialog, "Mine.jpg"))
        ProgramHost.OnUi(Sub() window.ButtonOK.PerformClick())
        Try
            ' The image size, the two numeric boxes, screenW and screenH must all read 800 and
            ' 600.
            Assert.Equal(6, ProgramHost.OnUi(Function() ProgramHost.Main.bkGroundStyle))
            Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.backImgObj Is ProgramHost.Main.PictureBoxBkGrnd6))
            Assert.Equal(New Size(800, 600), ProgramHost.OnUi(Function() ProgramHost.Main.PictureBoxBkGrnd6.Image.Size))
            Assert.Equal({800D, 600D}, ProgramHost.OnUi(Function() {ProgramHost.Main.NumericScreenw.Value, ProgramHost.Main.NumericScreenH.Value}))
            Assert.Equal(800, ProgramHost.OnUi(Function() ProgramHost.Main.screenW))
            Assert.Equal(600, ProgramHost.OnUi(Function() ProgramHost.Main.screenH))
            ProgramHost.OnUi(Sub() ProgramHost.Main.Button_create_ODF.PerformClick())
            Assert.Contains("<CustomDisplay_ConsoleWidthPixels>800</CustomDisplay_ConsoleWidthPixels>", ProgramHost.OnUi(Function() Forms.FormODF.RTB.Text))
            Assert.Contains("<BackgroundImageFilename>background_images/Mine.jpg</BackgroundImageFilename>", ProgramHost.OnUi(Function() Forms.FormODF.RTB.Text))

            ' A .COD saved with it shows it again as background 6 after another background was chosen.
            Dim cod As String = CodSettingsTests.SaveCod("CustomImage")
            ProgramHost.OnUi(Sub() ProgramHost.Click(ProgramHost.Main.PictureBoxBkGrnd1))
            Dim shown = CodSettingsTests.LoadCod(cod)
            Assert.True(shown.Count = 1, String.Join(vbLf, shown))
            Assert.Equal(6, ProgramHost.OnUi(Function() ProgramHost.Main.bkGroundStyle))
            Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.backImgObj Is ProgramHost.Main.PictureBoxBkGrnd6))
        Finally
            ' The Finally block unlocks the screen size and restores background 1 even when an
            ' assertion fails, so later tests see the start background.
            ProgramHost.OnUi(Sub()
                                 ProgramHost.Main.CheckBoxLockScreenSize.Checked = False
                                 ProgramHost.Click(ProgramHost.Main.PictureBoxBkGrnd1)
                             End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Harmonic values set for two ranks, and wind values set for the Swell, must be kept per rank
    ''' and per division and reach the CODF. The Montre keeps 6 and -3, not the 4 later set for rank
    ''' 0.
    ''' </summary>
    <Fact>
    Public Sub HarmonicAndWindValuesReachTheCodfRankAndDivision()
        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick()
                             ProgramHost.Click(ProgramHost.Main.cb02)
                             ProgramHost.Main.Menu_HarmonicShaping.PerformClick()
                         End Sub)
        Dim harmonic = ProgramHost.OnUi(Function() Forms.FormHarmonic)
        Assert.True(ProgramHost.OnUi(Function() harmonic.Visible))
        ' Opened after cb02, the window starts on rank 1 and shows its name.
        Assert.Equal(ProgramHost.OnUi(Function() structures.Rank(1).rankName), ProgramHost.OnUi(Function() harmonic.LabelHarmoActRank.Text))
        ProgramHost.OnUi(Sub()
                             harmonic.UpDownHarmo36dB.Value = 6
                             harmonic.UpDownHarmo96Wind.Value = -3
                             harmonic.ButtonHarmoValidate.PerformClick()
                             ' Validating before moving the selector to rank 0 stores 6 and -3 for
                             ' rank 1; the 4 set next goes to rank 0 only.
                             harmonic.UpDownHarmActRank.Value = 0
                             harmonic.UpDownHarmo36dB.Value = 4
                             harmonic.ButtonHarmoValidate.PerformClick()
                             harmonic.CloseThisWindowToolStripMenuItem.PerformClick()
                         End Sub)
        ' Opened on the first rank, where the selector starts, the window shows that rank's values.
        ProgramHost.OnUi(Sub()
                             ProgramHost.Click(ProgramHost.Main.cb01)
                             ProgramHost.Main.Menu_HarmonicShaping.PerformClick()
                         End Sub)
        ' Rank 0 shows the 4 stored for it.
        Assert.Equal(4D, ProgramHost.OnUi(Function() Forms.FormHarmonic.UpDownHarmo36dB.Value))
        ProgramHost.OnUi(Sub() Forms.FormHarmonic.CloseThisWindowToolStripMenuItem.PerformClick())

        ProgramHost.OnUi(Sub() ProgramHost.Main.Menu_WindModel.PerformClick())
        Dim wind = ProgramHost.OnUi(Function() Forms.FormDivision)
        Assert.True(ProgramHost.OnUi(Function() wind.Visible))
        ProgramHost.OnUi(Sub()
                             wind.RadioButtonSwell.Checked = True
                             wind.TextBoxCubed.Text = "3.5"
                             wind.TextBoxFlowRate.Text = "30"
                         End Sub)
        ' After 30 is typed, the Swell's flowRateDiv reads "5"; the oversized 99999999999 typed
        ' before closing must leave it at "5".
        Assert.Equal("5", structures.manual(Manuals.iii_Swell).flowRateDiv)
        ProgramHost.OnUi(Sub()
                             wind.TextBoxFlowRate.Text = "99999999999"
                             wind.Menu_CloseThisWindow.PerformClick()
                         End Sub)
        Assert.Equal("5", structures.manual(Manuals.iii_Swell).flowRateDiv)

        ProgramHost.OnUi(Sub()
                             ' The Swell is added before creating, so a division with code 2
                             ' exists to check.
                             ProgramHost.Main.CheckBox_Add_Swell.Checked = True
                             ProgramHost.Main.Button_create_ODF.PerformClick()
                         End Sub)
        Dim created = Xml.Linq.XDocument.Parse(ProgramHost.OnUi(Function() Forms.FormODF.RTB.Text))
        Dim montre = created.Descendants("rank").First(Function(r) CStr(r.Element("Name")) = "2 Montre 8")
        ' The Montre rank carries both harmonic values set for rank 1, and the Swell division
        ' below carries the 3.5 typed in TextBoxCubed.
        Assert.Equal("6", CStr(montre.Element("HarmonicShaping_PipeMIDINoteNum036_3rdAndUpperHarmLvlAdjDb")))
        Assert.Equal("-3", CStr(montre.Element("HarmonicShaping_PipeMIDINoteNum096_WindModelModDepthAdjDb")))
        Dim swell = created.Descendants("division").First(Function(d) CStr(d.Element("DivisionCode")) = "2")
        Assert.Equal("3.5", CStr(swell.Element("WindModel_TotalResrvrAndWndchstVolMetresCubed")))
    End Sub

    ''' <summary>
    ''' A CODF opened through the file dialog must show in FormODF and be searchable, and an edit
    ''' saved from it must reopen. Saving an empty editor must be refused, and cancelling the folder
    ''' dialog must write nothing.
    ''' </summary>
    <Fact>
    Public Sub ACodfChosenInTheFileDialogShowsInFormOdfAndItsSavedEditReopens()
        Dim folder As String = Path.Combine(ProgramHost.HostFolders(), "CustomOrganDefinitions")
        Dim codf As String = Path.Combine(folder, "Mine-(123456).CustomOrgan_Hauptwerk_xml")
        File.WriteAllText(codf, "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<Hauptwerk FileFormat=""CustomOrgan"" FileFormatVersion=""4.0"">" & vbLf &
                          "<ObjectList ObjectType=""stop"">" & vbLf & "<stop>" & vbLf & "<Name>Bourdon</Name>" & vbLf & "</stop>" & vbLf & "</ObjectList>" & vbLf & "</Hauptwerk>")
        ProgramHost.AnswerDialogs(Sub() ProgramHost.Main.Menu_Open_a_Codf.PerformClick(), Sub(dialog) ProgramHost.TypeFileName(dialog, codf))
        Dim window = ProgramHost.OnUi(Function() Forms.FormODF)
        Assert.True(ProgramHost.OnUi(Function() window.Visible))
        Assert.Contains("<Name>Bourdon</Name>", ProgramHost.OnUi(Function() window.RTB.Text))
        ProgramHost.OnUi(Sub()
                             window.RadioFindStop.Checked = True
                             window.ButtonFind.PerformClick()
                         End Sub)
        ' Finding a stop selects the text from the first "<stop>".
        Assert.Equal(ProgramHost.OnUi(Function() window.RTB.Text.IndexOf("<stop>")), ProgramHost.OnUi(Function() window.RTB.SelectionStart))

        ProgramHost.OnUi(Sub() window.RTB.Text = window.RTB.Text.Replace("Bourdon", "Gedackt"))
        ProgramHost.AnswerDialogs(Sub() window.Button_Save_ODF.PerformClick(),
                                  Sub(dialog) ProgramHost.ChooseFolderOrPressOk(dialog, folder))
        ' The saved file's path is rebuilt from ODF_Path and ODF_Name as the save left them.
        Dim saved As String = ProgramHost.OnUi(Function() Path.Combine(ProgramHost.Main.ODF_Path, ProgramHost.Main.ODF_Name))
        ProgramHost.OnUi(Sub() window.RTB.Text = "")
        ProgramHost.AnswerDialogs(Sub() ProgramHost.Main.Menu_Open_a_Codf.PerformClick(), Sub(dialog) ProgramHost.TypeFileName(dialog, saved))
        Assert.Contains("<Name>Gedackt</Name>", ProgramHost.OnUi(Function() Forms.FormODF.RTB.Text))
        Assert.True(ProgramHost.OnUi(Function() Forms.FormODF.Visible))

        ' Saving an emptied editor says so and leaves the saved file and its backup as they were.
        Dim backup As String = saved & "_back"
        ' The backup is read as Nothing when absent, so the comparison below covers both cases.
        Dim backupBefore As String = If(File.Exists(backup), File.ReadAllText(backup), Nothing)
        ProgramHost.OnUi(Sub() Forms.FormODF.RTB.Text = "")
        Dim shown = ProgramHost.AnswerDialogs(Sub() Forms.FormODF.Button_Save_ODF.PerformClick(), AddressOf ProgramHost.PressOk)
        ' The emptied editor gives two messages, "no ODF" then "ODF empty", and neither the saved
        ' file nor its backup changes.
        Assert.True(shown.Count = 2 AndAlso shown(0).Contains("no ODF") AndAlso shown(1).Contains("ODF empty"), String.Join(vbLf, shown))
        Assert.Contains("<Name>Gedackt</Name>", File.ReadAllText(saved))
        Assert.Equal(backupBefore, If(File.Exists(backup), File.ReadAllText(backup), Nothing))

        ' With the start's folder, which does not exist here, cancelling the folder dialog saves nothing.
        Dim name As String = ProgramHost.OnUi(Function() ProgramHost.Main.ODF_Name)
        ' name is read before the Try, so the Finally can delete a file under that name.
        Try
            ProgramHost.AnswerDialogs(Sub() ProgramHost.Main.Menu_Open_a_Codf.PerformClick(), Sub(dialog) ProgramHost.TypeFileName(dialog, saved))
            ' ODF_Path is set to a folder absent on this host.
            ProgramHost.OnUi(Sub() ProgramHost.Main.ODF_Path = "D:/hauptwerk/HauptwerkUserData/CustomOrganDefinitions/")
            shown = ProgramHost.AnswerDialogs(Sub() Forms.FormODF.Button_Save_ODF.PerformClick(),
                                              Sub(dialog) ProgramHost.Press(dialog, If(ProgramHost.AllControls(dialog).OfType(Of TreeView)().Any(), "Cancel", "OK")))
            Assert.True(shown.Count = 1, String.Join(vbLf, shown))
            Assert.Equal("D:/hauptwerk/HauptwerkUserData/CustomOrganDefinitions/", ProgramHost.OnUi(Function() ProgramHost.Main.ODF_Path))
            ' No file named after the CODF may appear at the file-system root.
            Assert.False(File.Exists("/" & name))
        Finally
            ' File.Delete raises no error when the file is absent, and ODF_Path goes back to the
            ' test folder for later tests.
            File.Delete("/" & name)
            ProgramHost.OnUi(Sub() ProgramHost.Main.ODF_Path = folder)
        End Try
    End Sub

    ''' <summary>
    ''' Typing a login and a code makes the button read VALIDATE. Registering writes the login in
    ''' upper case and the code to licenceKey.txt, and a new start with that wrong code must still
    ''' show an unregistered title.
    ''' </summary>
    <Fact>
    Public Sub ALoginAndAWrongCodeWrittenByFormRegisterLeaveTheNextStartUnregistered()
        ProgramHost.HostFolders()
        ProgramHost.OnUi(Sub() ProgramHost.Main.RegisterToolStripMenuItem.PerformClick())
        Dim register = ProgramHost.OnUi(Function() Forms.FormRegister)
        Assert.True(ProgramHost.OnUi(Function() register.Visible))
        Dim licence As String = Path.Combine(ProgramHost.StartupPath, "data", "licenceKey.txt")
        Try
            ProgramHost.OnUi(Sub()
                                 register.TBoxLogin.Text = "tester7"
                                 register.TBoxPW.Text = "12345678901"
                             End Sub)
            Assert.Equal("VALIDATE", ProgramHost.OnUi(Function() register.ButtonRegister.Text))
            ProgramHost.AnswerDialogs(Sub() register.ButtonRegister.PerformClick(), AddressOf ProgramHost.PressOk)
            Assert.Equal({"TESTER7", "12345678901"}, File.ReadAllLines(licence))

            Dim title As String = ProgramHost.OnUi(Function() ProgramHost.NewStart(Function(nextStart) nextStart.Text))
            Assert.Contains("UNREGISTERED VERSION", title)
        Finally
            ' The licence file is removed even when an assertion fails, so later starts do not
            ' read it.
            File.Delete(licence)
        End Try
    End Sub

    ''' <summary>
    ''' Reopened from the menu, FormPaths must refuse a custom folder not named
    ''' CustomOrganDefinitions, turning its label red and keeping the earlier folder. Once both
    ''' folders carry the expected names, it must allow closing.
    ''' </summary>
    <Fact>
    Public Sub WhereAreYourPathsReopensFormPathsWhichRefusesAFolderOfAnotherName()
        Dim root As String = ProgramHost.HostFolders()
        ProgramHost.OnUi(Sub() ProgramHost.Main.WhereAreYourPathsToolStripMenuItem.PerformClick())
        Dim paths = ProgramHost.OnUi(Function() Forms.FormPaths)
        Assert.True(ProgramHost.OnUi(Function() paths.Visible))
        ProgramHost.ChooseInFormPaths(paths.ButtonSearch_Custom, root)
        Assert.Equal(Color.Red, ProgramHost.OnUi(Function() paths.Label_custom.BackColor))
        Assert.Equal(Path.Combine(root, "CustomOrganDefinitions"), ProgramHost.OnUi(Function() ProgramHost.Main.prefCustomOrganFolder))

        ProgramHost.ChooseInFormPaths(paths.ButtonSearch_Package, Path.Combine(root, "OrganInstallationPackages"))
        ProgramHost.ChooseInFormPaths(paths.ButtonSearch_Custom, Path.Combine(root, "CustomOrganDefinitions"))
        Assert.True(ProgramHost.OnUi(Function() paths.Button_closeForm2.Enabled))
        ProgramHost.OnUi(Sub() paths.Button_closeForm2.PerformClick())
        Assert.False(ProgramHost.OnUi(Function() paths.Visible))
    End Sub

End Class
