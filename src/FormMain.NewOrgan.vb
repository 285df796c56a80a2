Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "New organ"

    ''' <summary>
    ''' The start state of a new organ: manuals, stops, default drawstop, label, divisional and
    ''' general piston styles and background.
    ''' </summary>
    Public Sub init_All_New()
        ' The names and colors arrays hold one entry per manual slot, 0 Pedal to 4 Choir, and the
        ' loop below reads them by manual index, so nbr_of_manuals must not exceed 5.
        Dim names() As String = {"Pedal", "Great", "Swell", "Positive", "Choir"}
        Dim colors() As Color = {Color.SandyBrown, Color.Khaki, Color.LightGreen, Color.LightSteelBlue, Color.Plum}
        Dim i, j As Integer

        For j = 0 To nbr_of_manuals - 1
            With manual(j)
                .name = names(j)
                .Color = colors(j)
                ' Only slots 0 and 1, Pedal and Great, start active.
                .is_Actived = (j <= 1)
                ' Pedal gets 32 keys and every other manual 61.
                .numberOfKeys = If(j = 0, 32, 61)
                .numberOfDivisionals = 0
                ' tremID is the slot plus one, Pedal 1 to Choir 5; select_tremulant and
                ' AllSwellWithTremulant_Click copy it into a rank's tremulantID.
                .tremID = j + 1
                .tremulantFreq = 6
                .need_SwellBox = False
                .forcedX = 0 : .forcedY = 0
                .labelForcedX = 0 : .labelForcedY = 0
                .swellBoxForcedX = 0 : .swellBoxForcedY = 0
                ' "Y" is the value StrongWindFlow_Click writes while its item is unticked; the
                ' wind figures are kept as strings.
                .windEnabled = "Y"
                .volMetresCubed = "2"
                .areaMetresSquared = "1.8"
                .dampingCoeff = "10"
                .pressureDrop = "5"
                .flowRateDiv = "5"
            End With
            ' write_enclosure writes swBoxID(idxm) as the EnclosureCode, so Swell, slot 2, gets
            ' code 3.
            swBoxID(j) = j + 1
            tremulant(j).forcedX = 0 : tremulant(j).forcedY = 0
            tremulant(j).controlStyleID = 2
            ' The bound is inclusive, one past search_tremulant's 0 To nbr_Of_Ranks - 1, so
            ' stopRank, Rank and stopTremulantAmp must each have an entry at index nbr_Of_Ranks.
            For i = 0 To nbr_Of_Ranks
                With stopRank(j, i)
                    .boxChecked = False
                    .displayedName = Rank(i).rankName
                    .pipesLayout = 1
                    .swellBoxModel = 0
                    .truncationMode = 0
                    ' With every tremulantID at 0, search_tremulant sums 0 for each manual, so a
                    ' new organ writes an empty tremulant list.
                    .tremulantID = 0
                    .tremulantModel = 0
                    .enclosure = 0
                    .transpo = 0
                    .reverbTail = 2000
                End With
                stopTremulantAmp(j, i) = 0
            Next
        Next
        ' The stopKnob and coupler loops are also inclusive of their upper count, so index
        ' nbr_of_StopKnobs and index nbr_of_couplers must exist.
        For i = 0 To nbr_of_StopKnobs
            stopKnob(i).forcedX = 0 : stopKnob(i).forcedY = 0 : stopKnob(i).controlStyleID = 2
        Next
        For i = 0 To nbr_of_couplers
            coupler(i).forcedX = 0 : coupler(i).forcedY = 0 : coupler(i).controlStyleID = 2
        Next
        ' The loop casts each control to CheckBox, so PanelCouplers must hold only check boxes.
        For Each couplerBox As CheckBox In PanelCouplers.Controls
            couplerBox.Checked = False
        Next
        ' A spinner raises ValueChanged only when its value actually changes, so
        ' numberOfDivisionals is also set to 0 above for spinners that were already at 0.
        NumericPedal.Value = 0 : NumericGreat.Value = 0 : NumericSwell.Value = 0
        NumericPositive.Value = 0 : NumericChoir.Value = 0

        totalStopsCount = 0
        TextBoxNbTotalStops.Text = "0"
        ' The radio button is set to match activeManual, so the UI shows the same active manual as
        ' the data.
        activeManual = Manuals.ii_Great
        RadioButtonGreat.Checked = True
        activeRank = 0

        ' The handlers below are called directly with Nothing for sender and e, so they must not
        ' read either argument; WhiteSmall also reads customButton(0), which must already be
        ' filled.
        init_enclosure_and_tremulant_models()
        WhiteSmall(Nothing, Nothing)
        PictureBoxBkGrnd1_Click(Nothing, Nothing)
        PictureBoxLabel01_Click(Nothing, Nothing)
        RadioButtonDivRect.Checked = True
        RadioButtonGenButtonID24.Checked = True
    End Sub

    ''' <summary>
    ''' The swell box models 1 to 3 (NumericSwellBox), from light to strong enclosure filtering,
    ''' and the tremulant waveform folders of tremulant models 1 to 5 (RadioButtonTrem...), as the
    ''' ranks of the CODF refer to them.
    ''' </summary>
    Private Sub init_enclosure_and_tremulant_models()
        ' Index 0 only pads the arrays so that the index equals the model. For model 2 the closed
        ' 36 values are 14 dB, 3000 Hz and 800 Hz with 6 dB extra; the closed 96 values are 16 dB,
        ' 6000 Hz and 1600 Hz.
        Dim attenuation() As Integer = {0, 8, 14, 20}
        Dim maxFreq() As Integer = {0, 5000, 3000, 1500}
        Dim minFreq() As Integer = {0, 1500, 800, 400}
        For model As Integer = 1 To 3
            With swellBox(model)
                .EnclosureCode = model
                .closed36_OverallAttnDb = attenuation(model)
                .closed36_MaxFreqHz = maxFreq(model)
                .closed36_MinFreqHz = minFreq(model)
                .Closed36_ExtraAttnAtMinDb = model * 3
                .open36_MaxFreqHz = 20000
                .open36_MinFreqHz = 10000
                ' The 96 set is the 36 set with 2 dB more attenuation and both frequency limits
                ' doubled.
                .Closed96_OverallAttnDb = attenuation(model) + 2
                .closed96_MaxFreqHz = maxFreq(model) * 2
                .closed96_MinFreqHz = minFreq(model) * 2
                .closed96_ExtraAttnAtMinDb = model * 3
                .open96_MaxFreqHz = 20000
                .open96_MinFreqHz = 15000
            End With
        Next
        ' The empty first entry keeps the index equal to the tremulant model, so model 3 from
        ' RadioButtonTremTrumpet8 gives "TremulantWaveforms/Trumpet8".
        Dim waveforms() As String = {"", "Flute8", "Gambe8", "Trumpet8", "Salicet4", "Piccolo2"}
        For model As Integer = 1 To 5
            tremulantWaveformFileFolder(model) = "TremulantWaveforms/" & waveforms(model)
        Next
    End Sub

    ''' <summary>
    ''' The unique ID, the two host folders chosen in FormPaths, and the panels painted.
    ''' </summary>
    Public Sub init_remaining()
        ' Rnd lies in [0, 1), so Int(Rnd * 900000) lies in 0 to 899999, and adding 100000 always
        ' gives a six digit ID; for example, 0.5 gives 550000.
        Randomize()
        alea = CInt(Int(Rnd() * 900000)) + 100000
        uniqueID = alea
        TextBoxUniqueID.Text = uniqueID.ToString

        ' A missing file reads as "", and ODF_Path is replaced only when the custom folder is not
        ' empty, so otherwise it keeps its current value.
        prefSampleSetFolder = read_path_file("package_path.txt")
        prefCustomOrganFolder = read_path_file("custom_path.txt")
        If prefCustomOrganFolder <> "" Then ODF_Path = prefCustomOrganFolder

        ' The Paint handlers are invoked directly with Nothing, so they must draw without using e.
        PanelConsole_Paint(Nothing, Nothing)
        PanelRank_Paint(Nothing, Nothing)
        PanelSamples_Paint(Nothing, Nothing)
        PanelParamStop_Paint(Nothing, Nothing)
        PanelCouplers_Paint(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Reads back a folder that FormPaths wrote to data\; empty when the file is missing.
    ''' </summary>
    Private Function read_path_file(ByVal fileName As String) As String
        ' The path is built from the executable's folder, not the current directory.
        Dim path As String = Application.StartupPath & "\data\" & fileName
        If Not My.Computer.FileSystem.FileExists(path) Then Return ""
        ' Trim drops the spaces and line breaks the file may end with, so the folder can be
        ' compared and joined as is.
        Return My.Computer.FileSystem.ReadAllText(path).Trim()
    End Function

#End Region

#Region "Console background"

    ''' <summary>
    ''' The six background pictures form one choice group: the chosen one gets the 3D border and the
    ''' rest lose theirs, while bkGroundStyle and backImgObj record the choice.
    ''' </summary>
    Private Sub select_background(ByVal style As Integer, ByVal picture As PictureBox)
        bkGroundStyle = style
        backImgObj = picture
        For Each box As PictureBox In {PictureBoxBkGrnd1, PictureBoxBkGrnd2, PictureBoxBkGrnd3, PictureBoxBkGrnd4, PictureBoxBkGrnd5, PictureBoxBkGrnd6}
            box.BorderStyle = If(box Is picture, BorderStyle.Fixed3D, BorderStyle.None)
        Next
    End Sub

    Private Sub PictureBoxBkGrnd1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxBkGrnd1.Click
        select_background(1, PictureBoxBkGrnd1)
    End Sub

    Private Sub PictureBoxBkGrnd2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxBkGrnd2.Click
        select_background(2, PictureBoxBkGrnd2)
    End Sub

    Private Sub PictureBoxBkGrnd3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxBkGrnd3.Click
        select_background(3, PictureBoxBkGrnd3)
    End Sub

    Private Sub PictureBoxBkGrnd4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxBkGrnd4.Click
        select_background(4, PictureBoxBkGrnd4)
    End Sub

    Private Sub PictureBoxBkGrnd5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxBkGrnd5.Click
        select_background(5, PictureBoxBkGrnd5)
    End Sub

    Private Sub PictureBoxBkGrnd6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxBkGrnd6.Click
        select_background(6, PictureBoxBkGrnd6)
    End Sub

#End Region

#Region "Drawstop style"

    ''' <summary>
    ''' Selects customButton(style) for the drawstops, ticks its menu item and shows its image.
    ''' </summary>
    Private Sub select_drawstop_style(ByVal style As Integer, ByVal item As ToolStripMenuItem, ByVal img As Bitmap)
        knobSelectedStyle = style
        ' The eleven listed items are the drawstop styles 0 to 10, and only the one passed in
        ' stays ticked.
        For Each menuItem As ToolStripMenuItem In {WhiteSmallMenuItem, WhiteLargeMenuItem, WoodSmallMenuItem, WoodLargeMenuItem, RectangleWhiteMenuItem, RectangleWoodMenuItem,
                WhiteVeryLargeMenuItem, WoodVeryLargeMenuItem, WhiteTabMenuItem, RedTabMenuItem, YellowTabMenuItem}
            menuItem.Checked = (menuItem Is item)
        Next
        defaultButton.Image = img
        ' The preview takes its size from customButton(style) rather than from the bitmap, so the
        ' displayed size follows the style table.
        defaultButton.Size = New Size(customButton(style).w, customButton(style).h)
    End Sub

    ''' <summary>
    ''' init_All_New calls this handler directly to restore style 0 as the default.
    ''' </summary>
    Private Sub WhiteSmall(ByVal sender As Object, ByVal e As EventArgs) Handles WhiteSmallMenuItem.Click
        select_drawstop_style(0, WhiteSmallMenuItem, My.Resources.White_Small)
    End Sub

    Private Sub WhiteLarge(ByVal sender As Object, ByVal e As EventArgs) Handles WhiteLargeMenuItem.Click
        select_drawstop_style(1, WhiteLargeMenuItem, My.Resources.White_Large)
    End Sub

    Private Sub WoodSmall(ByVal sender As Object, ByVal e As EventArgs) Handles WoodSmallMenuItem.Click
        select_drawstop_style(2, WoodSmallMenuItem, My.Resources.Wood_Small)
    End Sub

    Private Sub WoodLarge(ByVal sender As Object, ByVal e As EventArgs) Handles WoodLargeMenuItem.Click
        select_drawstop_style(3, WoodLargeMenuItem, My.Resources.Wood_Large)
    End Sub

    Private Sub RectangleWhite(ByVal sender As Object, ByVal e As EventArgs) Handles RectangleWhiteMenuItem.Click
        select_drawstop_style(4, RectangleWhiteMenuItem, My.Resources.Rectangle_White)
    End Sub

    Private Sub RectangleWood(ByVal sender As Object, ByVal e As EventArgs) Handles RectangleWoodMenuItem.Click
        select_drawstop_style(5, RectangleWoodMenuItem, My.Resources.Rectangle_Wood)
    End Sub

    Private Sub WhiteVeryLarge(ByVal sender As Object, ByVal e As EventArgs) Handles WhiteVeryLargeMenuItem.Click
        select_drawstop_style(6, WhiteVeryLargeMenuItem, My.Resources.Stop04_White_Large)
    End Sub

    Private Sub WoodVeryLarge(ByVal sender As Object, ByVal e As EventArgs) Handles WoodVeryLargeMenuItem.Click
        select_drawstop_style(7, WoodVeryLargeMenuItem, My.Resources.Stop06_Wood_Large)
    End Sub

    Private Sub WhiteTab(ByVal sender As Object, ByVal e As EventArgs) Handles WhiteTabMenuItem.Click
        select_drawstop_style(8, WhiteTabMenuItem, My.Resources.Stop08_Tab_White)
    End Sub

    Private Sub RedTab(ByVal sender As Object, ByVal e As EventArgs) Handles RedTabMenuItem.Click
        select_drawstop_style(9, RedTabMenuItem, My.Resources.Stop09_Tab_Red)
    End Sub

    Private Sub YellowTab(ByVal sender As Object, ByVal e As EventArgs) Handles YellowTabMenuItem.Click
        select_drawstop_style(10, YellowTabMenuItem, My.Resources.Stop10_Tab_Yellow)
    End Sub

#End Region

End Class
