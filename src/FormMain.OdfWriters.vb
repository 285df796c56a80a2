Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "CODF writers"

    ''' <summary>
    ''' The organ's general section: identity, sample rate, console size, standard pages and the
    ''' general pistons. It ends with a line break because the caller appends the next list
    ''' straight after it.
    ''' </summary>
    Private Sub write_general()
        ' The With block only serves the general piston values (nbrOfGenerals, generalStyle,
        ' generalsPosX, generalsPosX2, generalsPosY). Everything else in this section is read from
        ' form fields and text boxes at the moment of the call.
        With structures.console
            ' This object list holds a single _General entry, and this method closes it itself.
            ' The rank, stop and coupler writers differ: they only append entries separated by
            ' "--" lines.
            FormODF.RTB.Text &= vbLf & "<ObjectList ObjectType = ""_General"">"
            FormODF.RTB.Text &= vbLf & "<_General>"
            ' uniqueID is the number TextBoxUniqueID_Leave parsed from its box. The same value is
            ' built into the definition file name below, so the ID and the name stay in step.
            FormODF.RTB.Text &= vbLf & "<UniqueOrganID>" & uniqueID & "</UniqueOrganID>"
            ' Trim removes leading and trailing spaces. The same trimmed text feeds Name,
            ' ShortName, the file name and the display page name, so "  Grand Organ " appears as
            ' "Grand Organ" in all four.
            FormODF.RTB.Text &= vbLf & "<Name>" & Trim(TextBoxOrganName.Text) & "</Name>"
            FormODF.RTB.Text &= vbLf & "<ShortName>" & Trim(TextBoxOrganName.Text) & "</ShortName>"
            ' The same base name Save_the_ODF gives the file.
            FormODF.RTB.Text &= vbLf & "<OrganDefinitionFilenameExcludingExtension>" & Trim(TextBoxOrganName.Text) & "-(" & uniqueID & ")</OrganDefinitionFilenameExcludingExtension>"
            ' sampleRate is written exactly as stored, as a code; nothing here converts it from a
            ' frequency.
            FormODF.RTB.Text &= vbLf & "<SampleRateCode>" & sampleRate & "</SampleRateCode>"
            ' screenW and screenH set the console canvas in pixels. Every PosPixels value written
            ' for stops, couplers, keyboards and pistons is a position on this canvas.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay_ConsoleWidthPixels>" & screenW & "</CustomDisplay_ConsoleWidthPixels>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay_ConsoleHeightPixels>" & screenH & "</CustomDisplay_ConsoleHeightPixels>"
            ' Each Boolean flag becomes "Y" or "N" through If(), so these four lines always carry
            ' one of those two letters.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay_EnableStdPages_Controls>" & If(allowControlPage, "Y", "N") & "</CustomDisplay_EnableStdPages_Controls>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay_EnableStdPages_Keyboards>" & If(allowKeyboardPage, "Y", "N") & "</CustomDisplay_EnableStdPages_Keyboards>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay_EnableStdPages_Wind>" & If(allowWindPage, "Y", "N") & "</CustomDisplay_EnableStdPages_Wind>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay_EnableStdPages_Enclosures>" & If(allowEnclosurePage, "Y", "N") & "</CustomDisplay_EnableStdPages_Enclosures>"
            ' Page 1 is the only DisplayPageID that write_custom_display_page writes, and every
            ' control in this class refers to it.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay_DefaultDisplayPageID>1</CustomDisplay_DefaultDisplayPageID>"
            ' The general pistons form one row from generalsPosX to generalsPosX2 at generalsPosY.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Generals_DisplayPageID>1</CustomDisplay1_Generals_DisplayPageID>"
            ' Only the piston count and the two end positions are written. Pistons between them
            ' are not placed one by one here, so changing nbrOfGenerals keeps the same row ends.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Generals_NumberDisplayed>" & .nbrOfGenerals & "</CustomDisplay1_Generals_NumberDisplayed>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Generals_ControlStyleID>" & .generalStyle & "</CustomDisplay1_Generals_ControlStyleID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Generals_FirstDisplayedPistonPos_X>" & .generalsPosX & "</CustomDisplay1_Generals_FirstDisplayedPistonPos_X>"
            ' The first and last pistons both take generalsPosY, which makes the row horizontal;
            ' there is no separate last Y.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Generals_FirstDisplayedPistonPos_Y>" & .generalsPosY & "</CustomDisplay1_Generals_FirstDisplayedPistonPos_Y>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Generals_LastDisplayedPistonPos_X>" & .generalsPosX2 & "</CustomDisplay1_Generals_LastDisplayedPistonPos_X>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Generals_LastDisplayedPistonPos_Y>" & .generalsPosY & "</CustomDisplay1_Generals_LastDisplayedPistonPos_Y>"
            FormODF.RTB.Text &= vbLf & "</_General>"
            FormODF.RTB.Text &= vbLf & "</ObjectList>"
            FormODF.RTB.Text &= vbLf
        End With
    End Sub

    ''' <summary>
    ''' The one display page. Backgrounds 1 to 5 are standard images of package 000001 (see
    ''' r02_required); 6 is the custom image chosen in CustomImg.
    ''' </summary>
    Private Sub write_custom_display_page()
        ' Entry 0 is empty so that bkGroundStyle values 1 to 5 index the array directly. Style 6
        ' never reaches this array.
        Dim backgrounds() As String = {"", "BGround001", "BGround006", "BGround011", "BGround015", "BGroundBlackMetal"}
        ' This package ID is the default, and it is replaced only when the custom image is chosen.
        Dim package As String = "000001"
        Dim file As String

        ' Any value other than 6 indexes backgrounds. It must therefore lie from 0 to 5, or the
        ' lookup throws IndexOutOfRangeException.
        If bkGroundStyle = 6 Then
            package = customImage.required
            ' folder and name are joined with no separator added, so customImage.folder must
            ' already end with its own path separator.
            file = customImage.folder & customImage.name
        Else
            ' For example, bkGroundStyle 3 picks "BGround011", which becomes the standard images
            ' folder plus "BGround011.bmp".
            file = "HauptwerkStandardImages/" & backgrounds(bkGroundStyle) & ".bmp"
        End If
        FormODF.RTB.Text &= vbLf & "<ObjectList ObjectType = ""customdisplaypage"">"
        FormODF.RTB.Text &= vbLf & "<customdisplaypage>"
        ' Every CustomDisplay1_DisplayPageID written by write_stop, write_coupler_code,
        ' write_division and write_general points at this ID 1.
        FormODF.RTB.Text &= vbLf & "<DisplayPageID>1</DisplayPageID>"
        FormODF.RTB.Text &= vbLf & "<Name>" & Trim(TextBoxOrganName.Text) & "</Name>"
        FormODF.RTB.Text &= vbLf & "<BackgroundImageFileInstallationPackageID>" & package & "</BackgroundImageFileInstallationPackageID>"
        FormODF.RTB.Text &= vbLf & "<BackgroundImageFilename>" & file & "</BackgroundImageFilename>"
        ' No alternate layout is written, so this page has one fixed arrangement.
        FormODF.RTB.Text &= vbLf & "<AlternateLayout1_Include>N</AlternateLayout1_Include>"
        FormODF.RTB.Text &= vbLf & "</customdisplaypage>"
        FormODF.RTB.Text &= vbLf & "</ObjectList>"
    End Sub

    ''' <summary>
    ''' One division: its keys, wind model (FormDivision), key action noise (rank 100),
    ''' divisional pistons and keyboard. The DivisionCode is the manual index, the same hundred
    ''' write_stop_rank and write_stop put in their stop codes. Keyboard style IDs: manual styles
    ''' from 1 (r08_custom_manual), pedal styles from 11 (r10_Hwk_old_pedal_style). The keyboard is
    ''' placed where the layout put it (manual().x, .y), so the y argument is not used.
    ''' </summary>
    Private Sub write_division(ByVal idxman As Integer, ByVal NAME As String, ByVal shortName As String, ByVal kbdStyle As Integer, ByVal y As Integer)
        ' When key action noise is off, the empty string leaves both percussive key noise RankID
        ' fields blank instead of pointing them at rank 100.
        Dim keyNoiseID As String = ""
        If KeyActionNoiseWanted Then keyNoiseID = "100"

        ' The With works on manual(idxman) itself, so a forced position copied into .x and .y
        ' stays in that entry after this call.
        With manual(idxman)
            ' Same override rule as the other controls: either forced value above zero replaces
            ' both coordinates.
            If .forcedX > 0 Or .forcedY > 0 Then
                .x = .forcedX
                .y = .forcedY
            End If
            ' A division writes its "--" separator before its tag. Ranks, stops and couplers write
            ' theirs after their entry instead.
            FormODF.RTB.Text &= vbLf & "--"
            FormODF.RTB.Text &= vbLf & "<division>"
            ' write_rank writes the same idxman as WindSupply_DivisionCodeOfWindchest, so each
            ' rank draws wind from the division of its own manual.
            FormODF.RTB.Text &= vbLf & "<DivisionCode>" & idxman & "</DivisionCode>"
            FormODF.RTB.Text &= vbLf & "<Name>" & NAME & "</Name>"
            FormODF.RTB.Text &= vbLf & "<ShortName>" & shortName & "</ShortName>"
            ' write_rank also uses numberOfKeys as NumberOfPipes, with the same first note 36.
            ' With 61 keys the range runs from note 36 to 96, the two notes the 036 and 096
            ' adjustments refer to.
            FormODF.RTB.Text &= vbLf & "<NumberOfKeys>" & .numberOfKeys & "</NumberOfKeys>"
            FormODF.RTB.Text &= vbLf & "<MIDINoteNumOfFirstKey>36</MIDINoteNumOfFirstKey>"
            FormODF.RTB.Text &= vbLf & "<AccessibleForMIDIInputAndOutput>Y</AccessibleForMIDIInputAndOutput>"
            ' windEnabled is written as stored, with no Y/N conversion here.
            FormODF.RTB.Text &= vbLf & "<WindModel_EnableWindModel>" & .windEnabled & "</WindModel_EnableWindModel>"
            FormODF.RTB.Text &= vbLf & "<WindModel_TotalResrvrAndWndchstVolMetresCubed>" & .volMetresCubed & "</WindModel_TotalResrvrAndWndchstVolMetresCubed>"
            FormODF.RTB.Text &= vbLf & "<WindModel_AreaOfReservoirTableMetresSquared>" & .areaMetresSquared & "</WindModel_AreaOfReservoirTableMetresSquared>"
            FormODF.RTB.Text &= vbLf & "<WindModel_ResrvrBellowsPositiveDampingCoeff>" & .dampingCoeff & "</WindModel_ResrvrBellowsPositiveDampingCoeff>"
            FormODF.RTB.Text &= vbLf & "<WindModel_WindchestPressureDropPctAtMaxLoad>" & .pressureDrop & "</WindModel_WindchestPressureDropPctAtMaxLoad>"
            ' The engaging and disengaging noise share one rank ID, and the sustaining noise stays
            ' empty.
            FormODF.RTB.Text &= vbLf & "<PercussiveEngagingKeyActionNoise_RankID>" & keyNoiseID & "</PercussiveEngagingKeyActionNoise_RankID>"
            FormODF.RTB.Text &= vbLf & "<PercussiveEngagingKeyActionNoise_ChooseMIDINoteNumRandomly>Y</PercussiveEngagingKeyActionNoise_ChooseMIDINoteNumRandomly>"
            FormODF.RTB.Text &= vbLf & "<PercussiveDisengagingKeyActionNoise_RankID>" & keyNoiseID & "</PercussiveDisengagingKeyActionNoise_RankID>"
            FormODF.RTB.Text &= vbLf & "<PercussiveDisengagingKeyActionNoise_ChooseMIDINoteNumRandomly>Y</PercussiveDisengagingKeyActionNoise_ChooseMIDINoteNumRandomly>"
            FormODF.RTB.Text &= vbLf & "<SustainingKeyActionNoise_RankID></SustainingKeyActionNoise_RankID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Divisionals_DisplayPageID>1</CustomDisplay1_Divisionals_DisplayPageID>"
            ' The divisional pistons form one horizontal row at divisionalsPosY. Their style comes
            ' from the shared divisionalStyle, not from the manual, so every division uses the
            ' same style.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Divisionals_NumberDisplayed>" & .numberOfDivisionals & "</CustomDisplay1_Divisionals_NumberDisplayed>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Divisionals_ControlStyleID>" & divisionalStyle & "</CustomDisplay1_Divisionals_ControlStyleID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Divisionals_FirstDisplayedPistonPos_X>" & .divisionalsPosX1 & "</CustomDisplay1_Divisionals_FirstDisplayedPistonPos_X>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Divisionals_FirstDisplayedPistonPos_Y>" & .divisionalsPosY & "</CustomDisplay1_Divisionals_FirstDisplayedPistonPos_Y>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Divisionals_LastDisplayedPistonPos_X>" & .divisionalsPosX2 & "</CustomDisplay1_Divisionals_LastDisplayedPistonPos_X>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Divisionals_LastDisplayedPistonPos_Y>" & .divisionalsPosY & "</CustomDisplay1_Divisionals_LastDisplayedPistonPos_Y>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Keyboard_DisplayPageID>1</CustomDisplay1_Keyboard_DisplayPageID>"
            ' In VB + binds tighter than &, so the sum is computed before it is joined to the
            ' text. kbdStyle 2 gives 13 on the pedal and 3 on a manual.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Keyboard_KeyboardStyleID>" & kbdStyle + If(idxman = Pedal, 11, 1) & "</CustomDisplay1_Keyboard_KeyboardStyleID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Keyboard_PosPixels_X>" & .x & "</CustomDisplay1_Keyboard_PosPixels_X>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Keyboard_PosPixels_Y>" & .y & "</CustomDisplay1_Keyboard_PosPixels_Y>"
            ' The second display's page IDs stay empty, so keyboard and pistons appear only on
            ' page 1.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_Divisionals_DisplayPageID></CustomDisplay2_Divisionals_DisplayPageID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_Keyboard_DisplayPageID></CustomDisplay2_Keyboard_DisplayPageID>"
            FormODF.RTB.Text &= vbLf & "</division>"
        End With
    End Sub

    ''' <summary>
    ''' One rank for the stop idxman/rank, carrying what was set for it: samples and releases
    ''' (Rank), volume, pitch with transposition, tremulant, enclosure, truncation and reverb
    ''' (stopRank), harmonic shaping (FormHarmonic) and the flow randomisation of its division
    ''' (FormDivision). rankID must be the RankID write_stop_rank gives the same stop.
    ''' </summary>
    Private Sub write_rank(ByVal rankID As Integer, ByVal rankName As String, ByVal rankNumber As Integer, ByVal idxman As Integer, ByVal rank As Integer)
        ' rk is looked up by rank alone, not by idxman. Two manuals using the same rank number
        ' therefore share sample folders and harmonic shaping, while stopRank(idxman, rank) holds
        ' the per-stop settings.
        Dim rk As StructureRank = structures.Rank(rank)
        ' box holds the swell box model selected by the stop's swellBoxModel; only its filter
        ' values are used, further down.
        Dim box As structureSwellBox

        With structures.stopRank(idxman, rank)
            box = swellBox(.swellBoxModel)
            FormODF.RTB.Text &= vbLf & "<rank>"
            FormODF.RTB.Text &= vbLf & "<RankID>" & rankID & "</RankID>"
            ' The name joins the number and the text with a space, so rankNumber 12 with "Bourdon"
            ' gives "12 Bourdon".
            FormODF.RTB.Text &= vbLf & "<Name>" & rankNumber & " " & rankName & "</Name>"
            FormODF.RTB.Text &= vbLf & "<NumberOfPipes>" & manual(idxman).numberOfKeys & "</NumberOfPipes>"
            FormODF.RTB.Text &= vbLf & "<MIDINoteNumberOfFirstPipe>36</MIDINoteNumberOfFirstPipe>"
            ' Or evaluates both flags, and the rank is percussive if either the rank or the stop
            ' is marked so.
            FormODF.RTB.Text &= vbLf & "<IsPercussive>" & If(rk.isPercussive Or .isPercu, "Y", "N") & "</IsPercussive>"
            FormODF.RTB.Text &= vbLf & "<Samples_InstallationPackageID>" & rk.sampleSet & "</Samples_InstallationPackageID>"
            FormODF.RTB.Text &= vbLf & "<Samples_MainSampleFileFolder>" & rk.rankFolder & "</Samples_MainSampleFileFolder>"
            ' Each release folder is written only when its flag is exactly "Y". Any other value,
            ' including "y" or an empty string, leaves the field blank.
            FormODF.RTB.Text &= vbLf & "<Samples_RelSampleFileFolderIfRelSamplesStoredInSeparateFiles>" & If(rk.withSeparateNormalRelease = "Y", rk.NormalReleaseFolder, "") & "</Samples_RelSampleFileFolderIfRelSamplesStoredInSeparateFiles>"
            FormODF.RTB.Text &= vbLf & "<Samples_ShortNoteReleaseSampleFileFolderIfAny>" & If(rk.withSeparateShortRelease = "Y", rk.shortReleaseFolder, "") & "</Samples_ShortNoteReleaseSampleFileFolderIfAny>"
            ' The short and medium durations follow the same flags as their folders, so a duration
            ' never appears without its folder.
            FormODF.RTB.Text &= vbLf & "<Samples_MaxNoteTimeMsForShortNoteReleaseSamplesIfAny>" & If(rk.withSeparateShortRelease = "Y", rk.shortDuration, "") & "</Samples_MaxNoteTimeMsForShortNoteReleaseSamplesIfAny>"
            FormODF.RTB.Text &= vbLf & "<Samples_MediumNoteReleaseSampleFileFolderIfAny>" & If(rk.withSeparateMediumRelease = "Y", rk.mediumReleaseFolder, "") & "</Samples_MediumNoteReleaseSampleFileFolderIfAny>"
            FormODF.RTB.Text &= vbLf & "<Samples_MaxNoteTimeMsForMediumNoteReleaseSamplesIfAny>" & If(rk.withSeparateMediumRelease = "Y", rk.mediumDuration, "") & "</Samples_MaxNoteTimeMsForMediumNoteReleaseSamplesIfAny>"
            FormODF.RTB.Text &= vbLf & "<Position_LayoutOfPipesOnWindchestCode>" & .pipesLayout & "</Position_LayoutOfPipesOnWindchestCode>"
            FormODF.RTB.Text &= vbLf & "<WindSupply_DivisionCodeOfWindchest>" & idxman & "</WindSupply_DivisionCodeOfWindchest>"
            ' flowRateDiv belongs to the manual, so every rank of one division gets the same flow
            ' randomisation.
            FormODF.RTB.Text &= vbLf & "<WindSupply_MaxFlowRandomisationPct>" & manual(idxman).flowRateDiv & "</WindSupply_MaxFlowRandomisationPct>"
            FormODF.RTB.Text &= vbLf & "<Amp_PipeMIDINoteNum036_LevelAdjustDecibels>" & .volume36 & "</Amp_PipeMIDINoteNum036_LevelAdjustDecibels>"
            FormODF.RTB.Text &= vbLf & "<Amp_PipeMIDINoteNum096_LevelAdjustDecibels>" & .volume96 & "</Amp_PipeMIDINoteNum096_LevelAdjustDecibels>"
            ' The same tremulant depth goes to notes 36 and 96, so the depth stays flat across the
            ' compass.
            FormODF.RTB.Text &= vbLf & "<Amp_PipeMIDINoteNum036_TremulantModDepthAdjustDecibels>" & stopTremulantAmp(idxman, rank) & "</Amp_PipeMIDINoteNum036_TremulantModDepthAdjustDecibels>"
            FormODF.RTB.Text &= vbLf & "<Amp_PipeMIDINoteNum096_TremulantModDepthAdjustDecibels>" & stopTremulantAmp(idxman, rank) & "</Amp_PipeMIDINoteNum096_TremulantModDepthAdjustDecibels>"
            ' maxTuningError is a single value applied to every rank, not a per-stop setting.
            FormODF.RTB.Text &= vbLf & "<Pitch_MaxRandomTuningErrorHz>" & CDbl(maxTuningError) & "</Pitch_MaxRandomTuningErrorHz>"
            ' Pitch and transposition are both in hundredths of a semitone, so they add up.
            FormODF.RTB.Text &= vbLf & "<Pitch_PipeMIDINoteNum036_TuningAdjustPercentSemitones>" & .pitch36 + .transpo & "</Pitch_PipeMIDINoteNum036_TuningAdjustPercentSemitones>"
            ' For example, pitch96 5 with transpo 1200 gives 1205, a one-octave transposition plus
            ' five hundredths of a semitone.
            FormODF.RTB.Text &= vbLf & "<Pitch_PipeMIDINoteNum096_TuningAdjustPercentSemitones>" & .pitch96 + .transpo & "</Pitch_PipeMIDINoteNum096_TuningAdjustPercentSemitones>"
            ' The harmonic shaping values come from rk, so they follow the rank and not the stop.
            FormODF.RTB.Text &= vbLf & "<HarmonicShaping_PipeMIDINoteNum036_3rdAndUpperHarmLvlAdjDb>" & rk.harmo36dB & "</HarmonicShaping_PipeMIDINoteNum036_3rdAndUpperHarmLvlAdjDb>"
            FormODF.RTB.Text &= vbLf & "<HarmonicShaping_PipeMIDINoteNum096_3rdAndUpperHarmLvlAdjDb>" & rk.harmo96dB & "</HarmonicShaping_PipeMIDINoteNum096_3rdAndUpperHarmLvlAdjDb>"
            FormODF.RTB.Text &= vbLf & "<HarmonicShaping_PipeMIDINoteNum036_WindModelModDepthAdjDb>" & rk.harmo36Wind & "</HarmonicShaping_PipeMIDINoteNum036_WindModelModDepthAdjDb>"
            FormODF.RTB.Text &= vbLf & "<HarmonicShaping_PipeMIDINoteNum096_WindModelModDepthAdjDb>" & rk.harmo96Wind & "</HarmonicShaping_PipeMIDINoteNum096_WindModelModDepthAdjDb>"
            FormODF.RTB.Text &= vbLf & "<HarmonicShaping_PipeMIDINoteNum036_TremulantModDepthAdjDb>" & rk.harmo36Trem & "</HarmonicShaping_PipeMIDINoteNum036_TremulantModDepthAdjDb>"
            FormODF.RTB.Text &= vbLf & "<HarmonicShaping_PipeMIDINoteNum096_TremulantModDepthAdjDb>" & rk.harmo96Trem & "</HarmonicShaping_PipeMIDINoteNum096_TremulantModDepthAdjDb>"
            ' The enclosure code is the EnclosureCode write_enclosure gives the manual's box; its
            ' filter comes from the swell box model chosen for the stop.
            FormODF.RTB.Text &= vbLf & "<Encl_EnclosureCode>" & If(.enclosure > 0, .enclosure.ToString, "") & "</Encl_EnclosureCode>"
            ' The enclosure code is left blank when enclosure is 0 or less, but the filter values
            ' from box are still written in every case.
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenClsdForPipeMIDINoteNum036_OverallAttnDb>" & box.closed36_OverallAttnDb & "</Encl_FiltParamWhenClsdForPipeMIDINoteNum036_OverallAttnDb>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenClsdForPipeMIDINoteNum036_MaxFreqHz>" & box.closed36_MaxFreqHz & "</Encl_FiltParamWhenClsdForPipeMIDINoteNum036_MaxFreqHz>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenClsdForPipeMIDINoteNum036_MinFreqHz>" & box.closed36_MinFreqHz & "</Encl_FiltParamWhenClsdForPipeMIDINoteNum036_MinFreqHz>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenClsdForPipeMIDINoteNum036_ExtraAttnAtMinDb>" & box.Closed36_ExtraAttnAtMinDb & "</Encl_FiltParamWhenClsdForPipeMIDINoteNum036_ExtraAttnAtMinDb>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenOpenForPipeMIDINoteNum036_MaxFreqHz>" & box.open36_MaxFreqHz & "</Encl_FiltParamWhenOpenForPipeMIDINoteNum036_MaxFreqHz>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenOpenForPipeMIDINoteNum036_MinFreqHz>" & box.open36_MinFreqHz & "</Encl_FiltParamWhenOpenForPipeMIDINoteNum036_MinFreqHz>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenClsdForPipeMIDINoteNum096_OverallAttnDb>" & box.Closed96_OverallAttnDb & "</Encl_FiltParamWhenClsdForPipeMIDINoteNum096_OverallAttnDb>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenClsdForPipeMIDINoteNum096_MaxFreqHz>" & box.closed96_MaxFreqHz & "</Encl_FiltParamWhenClsdForPipeMIDINoteNum096_MaxFreqHz>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenClsdForPipeMIDINoteNum096_MinFreqHz>" & box.closed96_MinFreqHz & "</Encl_FiltParamWhenClsdForPipeMIDINoteNum096_MinFreqHz>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenClsdForPipeMIDINoteNum096_ExtraAttnAtMinDb>" & box.closed96_ExtraAttnAtMinDb & "</Encl_FiltParamWhenClsdForPipeMIDINoteNum096_ExtraAttnAtMinDb>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenOpenForPipeMIDINoteNum096_MaxFreqHz>" & box.open96_MaxFreqHz & "</Encl_FiltParamWhenOpenForPipeMIDINoteNum096_MaxFreqHz>"
            FormODF.RTB.Text &= vbLf & "<Encl_FiltParamWhenOpenForPipeMIDINoteNum096_MinFreqHz>" & box.open96_MinFreqHz & "</Encl_FiltParamWhenOpenForPipeMIDINoteNum096_MinFreqHz>"
            ' The tremulant code is the TremulantCode write_tremulant gives the manual's tremulant.
            FormODF.RTB.Text &= vbLf & "<Trem_TremulantCode>" & If(.tremulantID > 0, .tremulantID.ToString, "") & "</Trem_TremulantCode>"
            ' The tremulant waveform is taken from the same installation package as the rank's
            ' samples, in a folder chosen by the stop's tremulantModel.
            FormODF.RTB.Text &= vbLf & "<Trem_SampleInstallationPackageID>" & rk.sampleSet & "</Trem_SampleInstallationPackageID>"
            FormODF.RTB.Text &= vbLf & "<Trem_WaveformSampleFileFolder>" & tremulantWaveformFileFolder(.tremulantModel) & "</Trem_WaveformSampleFileFolder>"
            ' The truncation mode and tail length are per stop, both taken from stopRank.
            FormODF.RTB.Text &= vbLf & "<ReverbTailTruncation_ModeCode>" & .truncationMode & "</ReverbTailTruncation_ModeCode>"
            FormODF.RTB.Text &= vbLf & "<ReverbTailTruncation_DecayLengthAsMsForMiddleCOn8FtStop>" & .reverbTail & "</ReverbTailTruncation_DecayLengthAsMsForMiddleCOn8FtStop>"
            FormODF.RTB.Text &= vbLf & "</rank>"
            ' This separator and the blank lines after it match the ones write_stop_rank and
            ' write_stop append.
            FormODF.RTB.Text &= vbLf & "--"
            FormODF.RTB.Text &= vbCrLf & vbCrLf
        End With
        ' The third progress step of each stop, after write_stop_rank and write_stop.
        ProgressBar.Value += 1
    End Sub

#End Region

    ''' <summary>
    ''' Val reads only the leading number, so "123abc" gives 123 and "abc" gives 0. CInt then rounds
    ''' to even, so "12.5" gives 12. A value beyond the Integer range, such as "1e12", throws
    ''' OverflowException.
    ''' </summary>
    Private Sub TextBoxUniqueID_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxUniqueID.Leave
        uniqueID = CInt(Val(TextBoxUniqueID.Text))
    End Sub

End Class
