Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'RankID is a unique number, normally an unique Mycodpf rankNr.
    'StopCode has a base of 2000
    'Therefore, the stop code is hundreds * 100 + tens object and remaining digit pipe number
    'Odd hundred=coupler definitions, even = stop definitions
    'For couplers the code for key 01 is 1000
    'With a maximum of 100 couplers
    'For stops the lowest code number is the same as for couplers.
    'But different numbers are necessary. If code is used for a coupler AND a stop code like 2130 or 2132, only one result will happen, the coupler
    'Therefore use code for couplers with odd hundreds, for stops with even hundreds byond 2000

    ''' <summary>
    ''' Writes one stop rank, using the current rankID as both its RankID and part of its code, then
    ''' advances rankID by one. The code is 2000 + idxman * 100 + rankID, so manual 1 with rankID 5
    ''' gives 2105. A rankID of 100 or more carries into the next hundred: manual 1 with rankID 105
    ''' gives 2205, the same as manual 2 with rankID 5.
    ''' </summary>
    Private Sub write_stop_rank(idxman As Integer, rank As Integer, rankName As String)
        'TremBoundary=-1 and TremStartRank=-1 are default because you want not tremulant at all
        'Write virtual stop in ODF
        'Less wind noise at once ranks.
        stopCode = manualBasicCode + idxman * 100 + rankID
        FormODF.RTB.Text &= vbLf
        FormODF.RTB.Text &= vbLf & "<stoprank>"
        FormODF.RTB.Text &= vbLf & "<Name>" + structures.manual(idxman).name + "_" + structures.stopRank(idxman, rank).displayedName + "</Name>"
        ' The code is fixed before rankID advances, so the stop written next gets a code one
        ' higher.
        FormODF.RTB.Text &= vbLf & "<StopCode>" & stopCode & "</StopCode>"
        FormODF.RTB.Text &= vbLf & "<RankTypeCode>1</RankTypeCode>" 'yes it is only a stop
        FormODF.RTB.Text &= vbLf & "<RankID>" & rankID & "</RankID>"
        ' write_stop reads rankID - 1 as its knob index, so this increment must come before that
        ' call and nothing else may change rankID in between.
        rankID += 1 'increment rank unique ID

        FormODF.RTB.Text &= vbLf & My.Resources.r80_stop_rank 'use .rank 1 1 table of name for rank
        ' The "--" line and the blank lines after it separate entries, the same for ranks, stops
        ' and couplers.
        FormODF.RTB.Text &= vbLf & "--"
        FormODF.RTB.Text &= vbCrLf & vbCrLf
        ' The caller must size Maximum for every rank and stop written.
        ProgressBar.Value += 1
    End Sub


    ''' <summary>
    ''' Must run straight after write_stop_rank for the same rank. If rankID is 5 before that call,
    ''' the rank takes RankID 5 and code 2105, this stop uses knob 5 and code 2106, and rankID
    ''' leaves at 7. So each rank and stop pair uses two IDs, and the next rank gets 2107.
    ''' </summary>
    Private Sub write_stop(idxman As Integer, wstop As Integer, stopCounter As Integer)
        'first, write the rank code
        'Then write the stop code
        Dim percussiveEngagingSoundeffectID As String
        stopKnobIdx = rankID - 1 'write_rank_stop has already incremented the rank unique ID

        With structures.stopKnob(stopKnobIdx)
            ' If either forced coordinate is above zero, both replace the computed ones. So
            ' forcedX 0 with forcedY 40 puts the knob at x 0, not at its computed x.
            If .forcedX > 0 Or .forcedY > 0 Then
                .x = .forcedX
                .y = .forcedY
            End If
            .displayedName = stopRank(idxman, wstop).displayedName
            'StopCodes for couplers start at 1000 for key 01
            stopCode = manualBasicCode + idxman * 100 + rankID
            FormODF.RTB.Text &= vbLf & "<stop>"
            FormODF.RTB.Text &= vbLf & "<StopCode>" & stopCode & "</StopCode>"
            ' The code prefix keeps Name distinct when two manuals show the same stop name.
            FormODF.RTB.Text &= vbLf & "<Name>" & stopCode & "_" & .displayedName & "</Name>"
            FormODF.RTB.Text &= vbLf & "<DisplayName>" & .displayedName & "</DisplayName>"
            FormODF.RTB.Text &= vbLf & My.Resources.r90_stop

            percussiveEngagingSoundeffectID = ""
            If StopActionNoiseWanted Then percussiveEngagingSoundeffectID = "101"
            FormODF.RTB.Text &= vbLf & "<PercussiveEngagingSoundEffect_RankID>" _
            & percussiveEngagingSoundeffectID + "</PercussiveEngagingSoundEffect_RankID>"
            FormODF.RTB.Text &= vbLf & "<PercussiveEngagingSoundEffect_MIDINoteNumber>0</PercussiveEngagingSoundEffect_MIDINoteNumber>"
            FormODF.RTB.Text &= vbLf & "<PercussiveDisengagingSoundEffect_RankID>" _
            & percussiveEngagingSoundeffectID + "</PercussiveDisengagingSoundEffect_RankID>"
            FormODF.RTB.Text &= vbLf & "<PercussiveDisengagingSoundEffect_MIDINoteNumber>0</PercussiveDisengagingSoundEffect_MIDINoteNumber>"
            FormODF.RTB.Text &= vbLf & "<SustainingSoundEffect_RankID></SustainingSoundEffect_RankID>"
            FormODF.RTB.Text &= vbLf & "<SustainingSoundEffect_MIDINoteNumber>0</SustainingSoundEffect_MIDINoteNumber>"
            ' Only display page 1 is used, and X and Y below are pixel positions on that page.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_DisplayPageID>1</CustomDisplay1_DisplayPageID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Text>" & .displayedName & "</CustomDisplay1_Text>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_ControlStyleID>" & .controlStyleID & "</CustomDisplay1_ControlStyleID>"

            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_PosPixels_X>" & .x & "</CustomDisplay1_PosPixels_X>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_PosPixels_Y>" & .y & "</CustomDisplay1_PosPixels_Y>"
            FormODF.RTB.Text &= vbLf & My.Resources.r90_stop_part2
            ' <stoprank> On/Off rank, no tremulant section
            FormODF.RTB.Text &= vbLf & "--"
            FormODF.RTB.Text &= vbCrLf & vbCrLf
        End With
        rankID += 1 'increment local stop rankid because in the same time, is of course the stop knob index
        ProgressBar.Value += 1
    End Sub
    ''' <summary>
    ''' Writes the ticked couplers in this fixed order, which is also their order in the file. A box
    ''' must be both ticked and enabled, so a ticked box that is disabled writes nothing. The first
    ''' argument is the coupler number minus one and picks the slot in structures.coupler.
    ''' </summary>
    Private Sub write_couplers()
        'This procedure writes all couplers code in ODF. 
        'It writes also name of couplers according their codes in wodf.Resources (r500_couplers.txt contains the complete ODF)
        '23/03/19 Everything similar to stops.

        If CheckBoxCoupler01.Checked And CheckBoxCoupler01.Enabled Then write_coupler_code(0, 1000, "Ped. 16") ' Coupler 01 
        If CheckBoxCoupler02.Checked And CheckBoxCoupler02.Enabled Then write_coupler_code(1, 1001, "Ped. U.O") ' Coupler 02 
        If CheckBoxCoupler03.Checked And CheckBoxCoupler03.Enabled Then write_coupler_code(2, 1002, "Ped. 4") ' Coupler 03
        If CheckBoxCoupler04.Checked And CheckBoxCoupler04.Enabled Then write_coupler_code(3, 1105, "Grt. 16") ' Coupler 04
        If CheckBoxCoupler05.Checked And CheckBoxCoupler05.Enabled Then write_coupler_code(4, 1106, "Grt. U.O") ' Coupler 05
        If CheckBoxCoupler06.Checked And CheckBoxCoupler06.Enabled Then write_coupler_code(5, 1107, "Grt. 4") ' Coupler 06
        If CheckBoxCoupler07.Checked And CheckBoxCoupler07.Enabled Then write_coupler_code(6, 1005, "Grt. Ped.16") ' Coupler 07
        If CheckBoxCoupler08.Checked And CheckBoxCoupler08.Enabled Then write_coupler_code(7, 1006, "Grt. Ped.8") ' Coupler 08
        If CheckBoxCoupler09.Checked And CheckBoxCoupler09.Enabled Then write_coupler_code(8, 1007, "Grt. Ped.4") '  Coupler 09
        If CheckBoxCoupler10.Checked And CheckBoxCoupler10.Enabled Then write_coupler_code(9, 1210, "Sw. 16") ' Coupler 10
        If CheckBoxCoupler11.Checked And CheckBoxCoupler11.Enabled Then write_coupler_code(10, 1211, "Sw. U.O") ' Coupler 11
        If CheckBoxCoupler12.Checked And CheckBoxCoupler12.Enabled Then write_coupler_code(11, 1212, "Sw. 4") ' Coupler 12
        If CheckBoxCoupler13.Checked And CheckBoxCoupler13.Enabled Then write_coupler_code(12, 1010, "Sw. Ped.16") ' Coupler 13
        If CheckBoxCoupler14.Checked And CheckBoxCoupler14.Enabled Then write_coupler_code(13, 1011, "Sw. Ped.8") ' Coupler 14
        If CheckBoxCoupler15.Checked And CheckBoxCoupler15.Enabled Then write_coupler_code(14, 1012, "Sw. Ped.4") ' Coupler 15
        If CheckBoxCoupler16.Checked And CheckBoxCoupler16.Enabled Then write_coupler_code(15, 1110, "Sw. Grt.16") '  Coupler 16
        If CheckBoxCoupler17.Checked And CheckBoxCoupler17.Enabled Then write_coupler_code(16, 1111, "Sw. Grt.8") ' Coupler 17
        If CheckBoxCoupler18.Checked And CheckBoxCoupler18.Enabled Then write_coupler_code(17, 1112, "Sw. Grt.4") ' Coupler 18
        If CheckBoxCoupler19.Checked And CheckBoxCoupler19.Enabled Then write_coupler_code(18, 1115, "Pos. Grt.16") ' Coupler 19
        If CheckBoxCoupler20.Checked And CheckBoxCoupler20.Enabled Then write_coupler_code(19, 1116, "Pos. Grt.8") ' Coupler 20
        If CheckBoxCoupler21.Checked And CheckBoxCoupler21.Enabled Then write_coupler_code(20, 1117, "Pos. Grt.4") ' Coupler 21
        If CheckBoxCoupler22.Checked And CheckBoxCoupler22.Enabled Then write_coupler_code(21, 1120, "Ch. Grt.16") ' Coupler 22
        If CheckBoxCoupler23.Checked And CheckBoxCoupler23.Enabled Then write_coupler_code(22, 1121, "Ch. Grt.8") ' Coupler 23
        If CheckBoxCoupler24.Checked And CheckBoxCoupler24.Enabled Then write_coupler_code(23, 1122, "Ch. Grt.4") ' Coupler 24
        If CheckBoxCoupler25.Checked And CheckBoxCoupler25.Enabled Then write_coupler_code(24, 1016, "Pos. Ped.8") ' Coupler 25
        If CheckBoxCoupler26.Checked And CheckBoxCoupler26.Enabled Then write_coupler_code(25, 1216, "Pos. Swell") ' Coupler 26
        If CheckBoxCoupler27.Checked And CheckBoxCoupler27.Enabled Then write_coupler_code(26, 1317, "Pos. Pos.4") '  Coupler 27
        If CheckBoxCoupler28.Checked And CheckBoxCoupler28.Enabled Then write_coupler_code(27, 1321, "Ch. Pos.8") ' Coupler 28
        If CheckBoxCoupler29.Checked And CheckBoxCoupler29.Enabled Then write_coupler_code(28, 1021, "Ch. Ped.8") ' Coupler 29
        If CheckBoxCoupler30.Checked And CheckBoxCoupler30.Enabled Then write_coupler_code(29, 1221, "Ch. Swell.8") '  Coupler 30
        If CheckBoxCoupler31.Checked And CheckBoxCoupler31.Enabled Then write_coupler_code(30, 1310, "Sw. Pos.16") ' Coupler 31
        If CheckBoxCoupler32.Checked And CheckBoxCoupler32.Enabled Then write_coupler_code(31, 1311, "Swell Pos") ' Coupler 32
        If CheckBoxCoupler33.Checked And CheckBoxCoupler33.Enabled Then write_coupler_code(32, 1312, "Sw. Pos.4") ' Coupler 33
        If CheckBoxCoupler34.Checked And CheckBoxCoupler34.Enabled Then write_coupler_code(33, 1003, "Ped. Bass") ' Access to Big Bass (coupler 34)
        If CheckBoxCoupler35.Checked And CheckBoxCoupler35.Enabled Then write_coupler_code(34, 1206, "Grt. Sw.") ' Coupler 35
        If CheckBoxCoupler36.Checked And CheckBoxCoupler36.Enabled Then write_coupler_code(35, 1008, "Grt. P. Bass") ' Access to Big Bass (coupler 36)
        If CheckBoxCoupler37.Checked And CheckBoxCoupler37.Enabled Then write_coupler_code(36, 1416, "Sw. Choir") ' Coupler 37
        If CheckBoxCoupler38.Checked And CheckBoxCoupler38.Enabled Then write_coupler_code(37, 1013, "Sw. P. Bass") ' Access to Big Bass (coupler 38)
        If CheckBoxCoupler39.Checked And CheckBoxCoupler39.Enabled Then write_coupler_code(38, 1009, "Grt. P. Mel") ' Coupler 39
        If CheckBoxCoupler40.Checked And CheckBoxCoupler40.Enabled Then write_coupler_code(39, 1014, "Sw. P. Mel") ' Coupler 40
        If CheckBoxCoupler41.Checked And CheckBoxCoupler41.Enabled Then write_coupler_code(40, 1019, "Pos. P. Mel") ' Coupler 41
        If CheckBoxCoupler42.Checked And CheckBoxCoupler42.Enabled Then write_coupler_code(41, 1114, "Sw. Grt. Mel") ' Coupler 42

        If CheckBoxCoupler43.Checked And CheckBoxCoupler43.Enabled Then write_coupler_code(42, 1209, "Grt. Sw. Mel") ' Coupler 43
        If CheckBoxCoupler44.Checked And CheckBoxCoupler44.Enabled Then write_coupler_code(43, 1314, "Sw. Pos. Mel") ' Coupler 44
    End Sub

    ''' <summary>
    ''' Stores the name and code in the slot before writing, so only couplers written in this run
    ''' get them set here. Slots of skipped boxes are not touched. This does not advance
    ''' ProgressBar.
    ''' </summary>
    Private Sub write_coupler_code(idx As Integer, code As Integer, name As String)
        Dim percussiveEngagingSoundeffectID As String
        structures.coupler(idx).name = name
        structures.coupler(idx).code = code
        With structures.coupler(idx)
            ' Same override rule as for stop knobs: either forced value above zero replaces both
            ' coordinates.
            If .forcedX > 0 Or .forcedY > 0 Then
                .x = .forcedX
                .y = .forcedY
            End If
            FormODF.RTB.Text &= vbLf & "<coupler>"
            FormODF.RTB.Text &= vbLf & "<CouplerCode>" & .code & "</CouplerCode>"
            FormODF.RTB.Text &= vbLf & "<Name>" & .name & "</Name>"
            FormODF.RTB.Text &= vbLf & "<DisplayName>" & .name & "</DisplayName>"
            FormODF.RTB.Text &= vbLf & "<DefaultToEngaged>n</DefaultToEngaged>"
            FormODF.RTB.Text &= vbLf & "<SwitchIsLatching>Y</SwitchIsLatching>"
            FormODF.RTB.Text &= vbLf & "<StoreInDivisionalCombinations>Y</StoreInDivisionalCombinations>"
            FormODF.RTB.Text &= vbLf & "<StoreInGeneralCombinations>Y</StoreInGeneralCombinations>"
            FormODF.RTB.Text &= vbLf & "<AccessibleForMIDIInputAndOutput>Y</AccessibleForMIDIInputAndOutput>"
            FormODF.RTB.Text &= vbLf & "<OverrideSourceDivisionToSpecifiedDivisionCode></OverrideSourceDivisionToSpecifiedDivisionCode>"
            FormODF.RTB.Text &= vbLf & "<OverrideDestDivisionToSpecifiedDivisionCode></OverrideDestDivisionToSpecifiedDivisionCode>"
            FormODF.RTB.Text &= vbLf & "<CoupleDestinationKeyboardRatherThanKeyAction>N</CoupleDestinationKeyboardRatherThanKeyAction>"
            FormODF.RTB.Text &= vbLf & "<CouplerCodeFromWhichToCopyState></CouplerCodeFromWhichToCopyState>"
            percussiveEngagingSoundeffectID = ""
            If StopActionNoiseWanted Then percussiveEngagingSoundeffectID = "101"
            FormODF.RTB.Text &= vbLf & "<PercussiveEngagingSoundEffect_RankID>" _
            & percussiveEngagingSoundeffectID + "</PercussiveEngagingSoundEffect_RankID>"
            FormODF.RTB.Text &= vbLf & "<PercussiveEngagingSoundEffect_MIDINoteNumber>0</PercussiveEngagingSoundEffect_MIDINoteNumber>"
            FormODF.RTB.Text &= vbLf & "<PercussiveDisengagingSoundEffect_RankID>" _
            & percussiveEngagingSoundeffectID + "</PercussiveDisengagingSoundEffect_RankID>"
            FormODF.RTB.Text &= vbLf & "<PercussiveDisengagingSoundEffect_MIDINoteNumber>0</PercussiveDisengagingSoundEffect_MIDINoteNumber>"
            FormODF.RTB.Text &= vbLf & "<SustainingSoundEffect_RankID></SustainingSoundEffect_RankID>"
            FormODF.RTB.Text &= vbLf & "<SustainingSoundEffect_MIDINoteNumber>0</SustainingSoundEffect_MIDINoteNumber>"
            FormODF.RTB.Text &= vbLf & "<CustomCoupler_MIDINoteNumIncrementFromSourceToDest>0</CustomCoupler_MIDINoteNumIncrementFromSourceToDest>"
            FormODF.RTB.Text &= vbLf & "<CustomCoupler_KeyActionTypeCode></CustomCoupler_KeyActionTypeCode>"
            FormODF.RTB.Text &= vbLf & "<CustomCoupler_KeyActionEffectCode></CustomCoupler_KeyActionEffectCode>"
            FormODF.RTB.Text &= vbLf & "<CustomCoupler_PipeMIDINoteNum036_PizzOrReitPeriodMs>0</CustomCoupler_PipeMIDINoteNum036_PizzOrReitPeriodMs>"
            FormODF.RTB.Text &= vbLf & "<CustomCoupler_PipeMIDINoteNum096_PizzOrReitPeriodMs>0</CustomCoupler_PipeMIDINoteNum096_PizzOrReitPeriodMs>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_DisplayPageID>1</CustomDisplay1_DisplayPageID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Text>" & .name & "</CustomDisplay1_Text>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_ControlStyleID>" & .controlStyleID & "</CustomDisplay1_ControlStyleID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_PosPixels_X>" & .x & "</CustomDisplay1_PosPixels_X>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_PosPixels_Y>" & .y & "</CustomDisplay1_PosPixels_Y>"
            ' The second display is left empty at position 0,0, so only page 1 shows the coupler.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_DisplayPageID></CustomDisplay2_DisplayPageID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_Text></CustomDisplay2_Text>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_ControlStyleID></CustomDisplay2_ControlStyleID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_PosPixels_X>0</CustomDisplay2_PosPixels_X>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_PosPixels_Y>0</CustomDisplay2_PosPixels_Y>"
            FormODF.RTB.Text &= vbLf & "</coupler>"
            FormODF.RTB.Text &= vbLf & "--"
            FormODF.RTB.Text &= vbCrLf & vbCrLf
            couplerCount += 1
        End With

    End Sub

End Class
