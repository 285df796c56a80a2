' Sets up the per-manual, per-rank stop data and computes screen positions for the drawstop knobs,
' keyboards, tremulants and labels. Rank definitions supply the checkbox captions.
' init_stops_Infos fills the shared stopRank(manual, rank) grid from the INI file and resets its
' layout fields. compute_All_XY_Positions is the layout entry point: it first recounts the checked
' stops per manual, because compute_zone_drawstops sizes its columns from manual(j).numberOfStops,
' and then fills zoneDrawknob, zoneKeyboards and the stopKnob, tremulant and manual coordinates.
' move_manuals_to_center runs last because it shifts positions that those earlier passes wrote,
' using zoneKeyboards.w.
Option Explicit On

Imports System
Imports System.Drawing.Bitmap
Imports System.Data.OleDb


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form


    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    Public Sub init_rank_textes()

        ' Each checkbox cbNN shows Rank(NN-1). For example, cb01 gets Rank(0): its caption is the
        ' rank number, a space and the rank name, drawn in that rank's stopColor. The mapping is
        ' fixed one-to-one for Rank(0) through Rank(89), so the Rank array must have at least 90
        ' entries.
        cb01.Text = Rank(0).rankNumber & " " & Rank(0).rankName
        cb01.ForeColor = Rank(0).stopColor
        cb02.Text = Rank(1).rankNumber & " " & Rank(1).rankName
        cb02.ForeColor = Rank(1).stopColor
        cb03.Text = Rank(2).rankNumber & " " & Rank(2).rankName
        cb03.ForeColor = Rank(2).stopColor
        cb04.Text = Rank(3).rankNumber & " " & Rank(3).rankName
        cb04.ForeColor = Rank(3).stopColor
        cb05.Text = Rank(4).rankNumber & " " & Rank(4).rankName
        cb05.ForeColor = Rank(4).stopColor
        cb06.Text = Rank(5).rankNumber & " " & Rank(5).rankName
        cb06.ForeColor = Rank(5).stopColor
        cb07.Text = Rank(6).rankNumber & " " & Rank(6).rankName
        cb07.ForeColor = Rank(6).stopColor
        cb08.Text = Rank(7).rankNumber & " " & Rank(7).rankName
        cb08.ForeColor = Rank(7).stopColor
        cb09.Text = Rank(8).rankNumber & " " & Rank(8).rankName
        cb09.ForeColor = Rank(8).stopColor

        cb10.Text = Rank(9).rankNumber & " " & Rank(9).rankName
        cb10.ForeColor = Rank(9).stopColor

        cb11.Text = Rank(10).rankNumber & " " & Rank(10).rankName
        cb11.ForeColor = Rank(10).stopColor
        cb12.Text = Rank(11).rankNumber & " " & Rank(11).rankName
        cb12.ForeColor = Rank(11).stopColor
        cb13.Text = Rank(12).rankNumber & " " & Rank(12).rankName
        cb13.ForeColor = Rank(12).stopColor
        cb14.Text = Rank(13).rankNumber & " " & Rank(13).rankName
        cb14.ForeColor = Rank(13).stopColor
        cb15.Text = Rank(14).rankNumber & " " & Rank(14).rankName
        cb15.ForeColor = Rank(14).stopColor
        cb16.Text = Rank(15).rankNumber & " " & Rank(15).rankName
        cb16.ForeColor = Rank(15).stopColor
        cb17.Text = Rank(16).rankNumber & " " & Rank(16).rankName
        cb17.ForeColor = Rank(16).stopColor
        cb18.Text = Rank(17).rankNumber & " " & Rank(17).rankName
        cb18.ForeColor = Rank(17).stopColor
        cb19.Text = Rank(18).rankNumber & " " & Rank(18).rankName
        cb19.ForeColor = Rank(18).stopColor
        cb20.Text = Rank(19).rankNumber & " " & Rank(19).rankName
        cb20.ForeColor = Rank(19).stopColor

        cb21.Text = Rank(20).rankNumber & " " & Rank(20).rankName
        cb21.ForeColor = Rank(20).stopColor

        cb22.Text = Rank(21).rankNumber & " " & Rank(21).rankName
        cb22.ForeColor = Rank(21).stopColor

        cb23.Text = Rank(22).rankNumber & " " & Rank(22).rankName
        cb23.ForeColor = Rank(22).stopColor
        cb24.Text = Rank(23).rankNumber & " " & Rank(23).rankName
        cb24.ForeColor = Rank(23).stopColor
        cb25.Text = Rank(24).rankNumber & " " & Rank(24).rankName
        cb25.ForeColor = Rank(24).stopColor
        cb26.Text = Rank(25).rankNumber & " " & Rank(25).rankName
        cb26.ForeColor = Rank(25).stopColor
        cb27.Text = Rank(26).rankNumber & " " & Rank(26).rankName
        cb27.ForeColor = Rank(26).stopColor
        cb28.Text = Rank(27).rankNumber & " " & Rank(27).rankName
        cb28.ForeColor = Rank(27).stopColor
        cb29.Text = Rank(28).rankNumber & " " & Rank(28).rankName
        cb29.ForeColor = Rank(28).stopColor
        cb30.Text = Rank(29).rankNumber & " " & Rank(29).rankName
        cb30.ForeColor = Rank(29).stopColor
        cb31.Text = Rank(30).rankNumber & " " & Rank(30).rankName
        cb31.ForeColor = Rank(30).stopColor
        cb32.Text = Rank(31).rankNumber & " " & Rank(31).rankName
        cb32.ForeColor = Rank(31).stopColor
        cb33.Text = Rank(32).rankNumber & " " & Rank(32).rankName
        cb33.ForeColor = Rank(32).stopColor
        cb34.Text = Rank(33).rankNumber & " " & Rank(33).rankName
        cb34.ForeColor = Rank(33).stopColor

        cb35.Text = Rank(34).rankNumber & " " & Rank(34).rankName
        cb35.ForeColor = Rank(34).stopColor
        cb36.Text = Rank(35).rankNumber & " " & Rank(35).rankName
        cb36.ForeColor = Rank(35).stopColor

        cb37.Text = Rank(36).rankNumber & " " & Rank(36).rankName
        cb37.ForeColor = Rank(36).stopColor

        cb38.Text = Rank(37).rankNumber & " " & Rank(37).rankName
        cb38.ForeColor = Rank(37).stopColor
        cb39.Text = Rank(38).rankNumber & " " & Rank(38).rankName
        cb39.ForeColor = Rank(38).stopColor
        cb40.Text = Rank(39).rankNumber & " " & Rank(39).rankName
        cb40.ForeColor = Rank(39).stopColor
        cb41.Text = Rank(40).rankNumber & " " & Rank(40).rankName
        cb41.ForeColor = Rank(40).stopColor
        cb42.Text = Rank(41).rankNumber & " " & Rank(41).rankName
        cb42.ForeColor = Rank(41).stopColor
        cb43.Text = Rank(42).rankNumber & " " & Rank(42).rankName
        cb43.ForeColor = Rank(42).stopColor
        cb44.Text = Rank(43).rankNumber & " " & Rank(43).rankName
        cb44.ForeColor = Rank(43).stopColor
        cb45.Text = Rank(44).rankNumber & " " & Rank(44).rankName
        cb45.ForeColor = Rank(44).stopColor
        cb46.Text = Rank(45).rankNumber & " " & Rank(45).rankName
        cb46.ForeColor = Rank(45).stopColor
        cb47.Text = Rank(46).rankNumber & " " & Rank(46).rankName
        cb47.ForeColor = Rank(46).stopColor
        cb48.Text = Rank(47).rankNumber & " " & Rank(47).rankName
        cb48.ForeColor = Rank(47).stopColor

        ' The same index offset continues here, Rank(48) to CB49 and so on; only the
        ' capitalisation of the control names changes.
        CB49.Text = Rank(48).rankNumber & " " & Rank(48).rankName
        CB49.ForeColor = Rank(48).stopColor
        CB50.Text = Rank(49).rankNumber & " " & Rank(49).rankName
        CB50.ForeColor = Rank(49).stopColor
        CB51.Text = Rank(50).rankNumber & " " & Rank(50).rankName
        CB51.ForeColor = Rank(50).stopColor
        CB52.Text = Rank(51).rankNumber & " " & Rank(51).rankName
        CB52.ForeColor = Rank(51).stopColor
        CB53.Text = Rank(52).rankNumber & " " & Rank(52).rankName
        CB53.ForeColor = Rank(52).stopColor

        CB54.Text = Rank(53).rankNumber & " " & Rank(53).rankName
        CB54.ForeColor = Rank(53).stopColor

        CB55.Text = Rank(54).rankNumber & " " & Rank(54).rankName
        CB55.ForeColor = Rank(54).stopColor
        cb56.Text = Rank(55).rankNumber & " " & Rank(55).rankName
        cb56.ForeColor = Rank(55).stopColor


        CB57.Text = Rank(56).rankNumber & " " & Rank(56).rankName
        CB57.ForeColor = Rank(56).stopColor
        CB58.Text = Rank(57).rankNumber & " " & Rank(57).rankName
        CB58.ForeColor = Rank(57).stopColor
        CB59.Text = Rank(58).rankNumber & " " & Rank(58).rankName
        CB59.ForeColor = Rank(58).stopColor
        CB60.Text = Rank(59).rankNumber & " " & Rank(59).rankName
        CB60.ForeColor = Rank(59).stopColor


        CB61.Text = Rank(60).rankNumber & " " & Rank(60).rankName
        CB61.ForeColor = Rank(60).stopColor

        CB62.Text = Rank(61).rankNumber & " " & Rank(61).rankName
        CB62.ForeColor = Rank(61).stopColor
        CB63.Text = Rank(62).rankNumber & " " & Rank(62).rankName
        CB63.ForeColor = Rank(62).stopColor
        CB64.Text = Rank(63).rankNumber & " " & Rank(63).rankName
        CB64.ForeColor = Rank(63).stopColor
        CB65.Text = Rank(64).rankNumber & " " & Rank(64).rankName
        CB65.ForeColor = Rank(64).stopColor
        CB66.Text = Rank(65).rankNumber & " " & Rank(65).rankName
        CB66.ForeColor = Rank(65).stopColor
        CB67.Text = Rank(66).rankNumber & " " & Rank(66).rankName
        CB67.ForeColor = Rank(66).stopColor
        CB68.Text = Rank(67).rankNumber & " " & Rank(67).rankName
        CB68.ForeColor = Rank(67).stopColor
        CB69.Text = Rank(68).rankNumber & " " & Rank(68).rankName
        CB69.ForeColor = Rank(68).stopColor
        CB70.Text = Rank(69).rankNumber & " " & Rank(69).rankName
        CB70.ForeColor = Rank(69).stopColor

        CB71.Text = Rank(70).rankNumber & " " & Rank(70).rankName
        CB71.ForeColor = Rank(70).stopColor

        CB72.Text = Rank(71).rankNumber & " " & Rank(71).rankName
        CB72.ForeColor = Rank(71).stopColor

        CB73.Text = Rank(72).rankNumber & " " & Rank(72).rankName
        CB73.ForeColor = Rank(72).stopColor

        CB74.Text = Rank(73).rankNumber & " " & Rank(73).rankName
        CB74.ForeColor = Rank(73).stopColor

        CB75.Text = Rank(74).rankNumber & " " & Rank(74).rankName
        CB75.ForeColor = Rank(74).stopColor

        CB76.Text = Rank(75).rankNumber & " " & Rank(75).rankName
        CB76.ForeColor = Rank(75).stopColor

        CB77.Text = Rank(76).rankNumber & " " & Rank(76).rankName
        CB77.ForeColor = Rank(76).stopColor

        CB78.Text = Rank(77).rankNumber & " " & Rank(77).rankName
        CB78.ForeColor = Rank(77).stopColor
        CB79.Text = Rank(78).rankNumber & " " & Rank(78).rankName
        CB79.ForeColor = Rank(78).stopColor
        CB80.Text = Rank(79).rankNumber & " " & Rank(79).rankName
        CB80.ForeColor = Rank(79).stopColor
        CB81.Text = Rank(80).rankNumber & " " & Rank(80).rankName
        CB81.ForeColor = Rank(80).stopColor
        CB82.Text = Rank(81).rankNumber & " " & Rank(81).rankName
        CB82.ForeColor = Rank(81).stopColor
        CB83.Text = Rank(82).rankNumber & " " & Rank(82).rankName
        CB83.ForeColor = Rank(82).stopColor
        CB84.Text = Rank(83).rankNumber & " " & Rank(83).rankName
        CB84.ForeColor = Rank(83).stopColor

        CB85.Text = Rank(84).rankNumber & " " & Rank(84).rankName
        CB85.ForeColor = Rank(84).stopColor

        CB86.Text = Rank(85).rankNumber & " " & Rank(85).rankName

        CB86.ForeColor = Rank(85).stopColor

        CB87.Text = Rank(86).rankNumber & " " & Rank(86).rankName
        CB87.ForeColor = Rank(86).stopColor
        CB88.Text = Rank(87).rankNumber & " " & Rank(87).rankName
        CB88.ForeColor = Rank(87).stopColor
        CB89.Text = Rank(88).rankNumber & " " & Rank(88).rankName
        CB89.ForeColor = Rank(88).stopColor

        CB90.Text = Rank(89).rankNumber & " " & Rank(89).rankName
        CB90.ForeColor = Rank(89).stopColor


        '------------------------------------------
        Dim i As Integer

        ' Clears the stored selection for every manual and rank, so count_the_stops would report
        ' zero stops for each manual right after this. Only the boxChecked flag in the data grid
        ' is reset here, not the checkboxes' Checked state.
        For j As Integer = 0 To nbr_of_manuals - 1
            For i = 0 To nbr_Of_Ranks - 1
                stopRank(j, i).boxChecked = False
            Next
        Next
    End Sub

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    Private Sub init_stops_Infos()
        Dim section As String
        Dim key As String
        Dim defValue As String
        Dim i As Integer, j As Integer


        ' The settings are read only when the INI file exists. Otherwise the volume and pitch
        ' fields keep whatever they held before, while the resets after this block still run.
        If My.Computer.FileSystem.FileExists(iniFile) Then
            For i = 0 To nbr_Of_Ranks - 1
                ' Section names are one-based and zero-padded: rank index 0 reads section
                ' "rank01", and index 11 reads "rank12".
                section = "rank" & Format(i + 1, "00")
                ' The same section values are read into every manual's copy of the rank, so each
                ' manual starts with identical volume, pitch and tremulant amplitude for that
                ' rank.
                For j = 0 To nbr_of_manuals - 1
                    With stopRank(j, i)
                        key = "volume36"
                        defValue = "-6"
                        ' read_ini's result is assigned to the field directly, relying on Visual
                        ' Basic's implicit conversion. The default passed in is -6 for volumes and
                        ' 0 for pitches and tremulant amplitude.
                        .volume36 = read_inifile.read_ini(iniFile, section, key, defValue)
                        key = "volume96"
                        defValue = "-6"
                        .volume96 = read_inifile.read_ini(iniFile, section, key, defValue)
                        key = "pitch36"
                        defValue = "0"
                        .pitch36 = read_inifile.read_ini(iniFile, section, key, defValue)
                        key = "pitch96"
                        defValue = "0"
                        .pitch96 = read_inifile.read_ini(iniFile, section, key, defValue)
                        key = "tremulantAmp"
                        defValue = "0"
                        stopTremulantAmp(j, i) = read_inifile.read_ini(iniFile, section, key, defValue)
                    End With
                Next

            Next

        End If
        ' Runs whether or not the INI file was found. Every manual/rank pair loses its tremulant
        ' assignment, enclosure and transposition, and its displayed name goes back to the rank's
        ' name from Rank(i).
        For j = 0 To nbr_of_manuals - 1
            For i = 0 To nbr_Of_Ranks - 1
                With stopRank(j, i)
                    .tremulantID = 0
                    .enclosure = 0
                    .transpo = 0
                    .displayedName = Rank(i).rankName
                End With
            Next
        Next
        ' Both labels are emptied together with the reset above, which has just set every
        ' tremulantID and enclosure to 0.
        LabelEnclosure.Text = ""
        LabelTremulant.Text = ""

    End Sub

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    Public Sub count_the_stops()
        ' numberOfStops is recounted from zero, so calling this repeatedly gives the same result.
        ' It must run before compute_zone_drawstops, which derives its column counts from these
        ' totals.
        Dim i, j As Integer
        For j = 0 To nbr_of_manuals - 1
            With manual(j)
                .numberOfStops = 0
                For i = 0 To nbr_Of_Ranks - 1
                    If stopRank(j, i).boxChecked = True Then
                        .numberOfStops += 1
                    End If
                Next
            End With
        Next
    End Sub
    ''' <summary>
    ''' A manual needs a swell box when the sum of its ranks' enclosure values is positive. With all
    ''' enclosures at 0, as init_stops_Infos leaves them, every manual gets need_SwellBox = False.
    ''' </summary>
    Public Sub count_the_enclosures()
        Dim i, j, total As Integer
        For j = 0 To nbr_of_manuals - 1
            total = 0
            For i = 0 To nbr_Of_Ranks - 1
                total = total + stopRank(j, i).enclosure
            Next
            If total > 0 Then
                manual(j).need_SwellBox = True
            Else
                manual(j).need_SwellBox = False
            End If
        Next
    End Sub

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    Public Sub compute_All_XY_Positions()
        ' While the size is not locked, the layout always starts from a 1016 x 680 screen;
        ' compute_zone_drawstops may still widen screenW afterwards.
        If Not CheckBoxLockScreenSize.Checked Then
            screenW = 1016
            screenH = 680
        End If
        If Not CheckBoxLockScreenSize.Checked Then
            ' Writes the base size into the numeric controls and reads it back as Integer, so
            ' screenW and screenH match what the controls show. With the lock box checked, both
            ' keep their current values and the controls are left untouched here.
            NumericScreenw.Value = screenW
            NumericScreenH.Value = screenH
            screenW = Convert.ToInt32(NumericScreenw.Value)
            screenH = Convert.ToInt32(NumericScreenH.Value)
        End If
        ' Order matters here. Drawstop columns need fresh stop counts, and move_manuals_to_center
        ' below shifts coordinates produced by these zone passes, so it has to come after them.
        count_the_stops()
        compute_zone_drawstops()
        compute_zone_keyboards()
        compute_zone_pedals()
        compute_zone_couplers()


        ' Centering is optional and follows the menu item's Checked state. Without it, the
        ' keyboards stay at zoneKeyboards.x, to the left of the drawstop zone that starts at x =
        ' 420.
        If menuManualsLocation.Checked Then
            move_manuals_to_center()
        End If
    End Sub

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    Public Sub move_manuals_to_center()
        Dim xPiston As Integer
        Dim xDraw As Integer
        Dim xKbd As Integer
        Dim xCentre As Integer
        Dim i, j As Integer
        Dim lab As Integer

        ' For example, 1017 / 2 = 508.5 becomes 508. With screenW = 1016 and a keyboard width of
        ' 380, xPiston = 10 + 508 - 190 = 328.
        xCentre = screenW / 2
        xKbd = zoneKeyboards.w / 2
        ' Every manual gets this same x. It also serves as the boundary that decides whether
        ' labels, knobs and couplers moved left would still clear the keyboards.
        xPiston = 10 + xCentre - xKbd
        j = 0
        ' The loop always visits manual indices 0 through 4, regardless of nbr_of_manuals or
        ' is_Actived.
        Do
            With manual(j)
                .x = xPiston
                .divisionalsPosX1 = .x
                ' Each divisional takes 30 pixels: at x = 328 with 4 divisionals, the row ends at
                ' 448.
                .divisionalsPosX2 = .x + 30 * .numberOfDivisionals

                ' swellBoxX is offset by the manual's new x rather than set to it, so it is
                ' treated as relative to the manual. The forced offsets are added only when at
                ' least one of them is positive.
                .swellBoxX += .x
                If .swellBoxForcedX > 0 Or .swellBoxForcedY > 0 Then
                    .swellBoxX += .swellBoxForcedX
                    .swellBoxY += .swellBoxForcedY
                End If

                ' The label is first moved left by the keyboard zone width. It stays there only if
                ' a 90-pixel label would still end left of xPiston; otherwise it is pushed 90
                ' pixels right of its old place. Forced coordinates override both outcomes.
                lab = .labelPosX - zoneKeyboards.w
                If (lab + 90) < xPiston Then
                    .labelPosX = lab
                Else
                    .labelPosX += 90
                End If
                If .labelForcedX > 0 Then
                    .labelPosX = .labelForcedX
                End If
                If .labelForcedY > 0 Then
                    .labelPosY = .labelForcedY
                End If
            End With
            j += 1
        Loop Until j > 4
        ' Knobs with x = 0 are unused slots, which compute_zone_drawstops zeroes, so they are
        ' skipped. A placed knob moves left by the keyboard width if it then ends before xPiston.
        ' With a keyboard width of 380 and a 50-pixel button, a knob at 420 goes to 40 because 90
        ' < 328. A knob at 800 would end at 470, so it is shifted to 815 instead.
        For i = 0 To UBound(stopKnob)
            If Not stopKnob(i).x = 0 Then
                xDraw = stopKnob(i).x - zoneKeyboards.w
                If (xDraw + customButton(knobSelectedStyle).w) < xPiston Then
                    stopKnob(i).x = xDraw
                Else
                    stopKnob(i).x += 15
                End If
            End If
        Next

        ' Tremulant knobs 0 through 4 follow the same fit test. A knob that cannot go left is
        ' pushed right by a full button width, and there is no x = 0 check here.
        j = 0
        Do
            xDraw = tremulant(j).x - zoneKeyboards.w
            If (xDraw + customButton(knobSelectedStyle).w) < xPiston Then
                tremulant(j).x = xDraw
            Else
                tremulant(j).x += customButton(knobSelectedStyle).w
            End If
            j += 1
        Loop Until j > 4

        ' Couplers with x = 0 are left alone. Placed ones move left under the same fit test, or
        ' else shift 20 pixels right.
        For i = 0 To nbr_of_couplers - 1
            If coupler(i).x > 0 Then
                xDraw = coupler(i).x - zoneKeyboards.w
                If (xDraw + customButton(knobSelectedStyle).w) < xPiston Then 'do not cover the keyboards
                    coupler(i).x = xDraw
                Else
                    coupler(i).x += 20
                End If
            End If
        Next
    End Sub

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    Public Sub compute_zone_drawstops()
        Dim i, j, max_stops_per_colonn As Integer
        Dim n, stopcounter As Integer
        Dim nbCol As Integer
        Dim xStart As Integer
        Dim yBegin As Integer
        With zoneDrawknob
            .x = 420 ' all folowing params depends of .x,.y and .w
            .y = 40
            .w = screenW - .x - 20
            ' The drawstop zone takes 64 percent of the screen height minus 60; with screenH = 680
            ' that is 620 × 0.64 = 396.8.
            .h = (screenH - 60) * 0.64
            dbug.RTB.Text = "Zone DRAWSTOPS"
            dbug.RTB.Text &= vbCrLf & ".x=" & .x & "    .y=" & .y & "    .w=" & .w & "    .h=" & .h
            .gapY = customButton(knobSelectedStyle).h + knob_Y_Gap
            ' One column holds Int(.h / .gapY) knobs. For example, a 40-pixel button and a 4-pixel
            ' gap give gapY = 44, and 396.8 / 44 truncates to 9 knobs per column.
            max_stops_per_colonn = Int(.h / .gapY)
            dbug.RTB.Text &= vbCrLf & "customButton(knobSelectedStyle).h=" & customButton(knobSelectedStyle).h
            dbug.RTB.Text &= vbCrLf & " knob_Y_Gap=" & knob_Y_Gap
            dbug.RTB.Text &= vbCrLf & ".gapY=" & .gapY
            dbug.RTB.Text &= vbCrLf & "maxKnobVertically = Int(.h / .gapY)=" & max_stops_per_colonn
            nbCol = 0
            For j = 0 To nbr_of_manuals - 1
                If manual(j).is_Actived = True Then
                    ' Each active manual reserves one column plus one more per full column of
                    ' stops. With 9 per column, 20 stops give 1 + 2 = 3 columns, and exactly 18
                    ' stops also reserve 3, which leaves room for a tremulant knob that wraps into
                    ' a new column.
                    nbCol = nbCol + 1 + Int(manual(j).numberOfStops / max_stops_per_colonn)
                    dbug.RTB.Text &= vbCrLf & "manual " & j & "   nbCol=" & nbCol
                End If
            Next
            ' Each column needs the button width plus 10 pixels. If the zone is narrower, it is
            ' widened to fit, and screenW grows by the same amount unless the screen size is
            ' locked; in that case only .w changes.
            .wRequired = nbCol * (10 + customButton(knobSelectedStyle).w)
            If .w < .wRequired Then
                dbug.RTB.Text &= vbCrLf & "Screen Width is enlarged with " & (.wRequired - .w).ToString & " pixels."
                If Not CheckBoxLockScreenSize.Checked Then
                    screenW += (.wRequired - .w)
                    NumericScreenw.Value = screenW
                End If
                dbug.RTB.Text &= vbCrLf & "New Screen Width is : " & screenW.ToString & " pixels."
                .w = .wRequired
            End If

            ' Integer division of the zone width gives the column pitch, so any leftover pixels
            ' fall after the last column.
            .gapX = Int(.w / nbCol)
            stopcounter = 0
            xStart = zoneDrawknob.x
            ' Clears the 58 knob slots (indices 0-57) so that knobs from an earlier layout keep no
            ' stale coordinates. move_manuals_to_center relies on x = 0 to mark an unused slot.
            For n = 0 To 57
                stopKnob(n).x = 0
                stopKnob(n).y = 0
            Next
            ' n is a running index across all manuals. Knobs are therefore stored consecutively in
            ' stopKnob, in manual order and then rank order, with no gaps for inactive manuals.
            n = 0
            For j = 0 To nbr_of_manuals - 1
                Application.DoEvents()
                If manual(j).is_Actived Then
                    manual(j).need_Tremulant_Knob = False
                    stopcounter = 0
                    yBegin = zoneDrawknob.y
                    ' The manual's label starts above its first column at y = 20, unless forced
                    ' coordinates are set.
                    manual(j).labelPosX = xStart
                    manual(j).labelPosY = 20
                    If manual(j).labelForcedX > 0 Then
                        manual(j).labelPosX = manual(j).labelForcedX
                    End If
                    If manual(j).labelForcedY > 0 Then
                        manual(j).labelPosY = manual(j).labelForcedY
                    End If
                    For i = 0 To nbr_Of_Ranks - 1
                        If stopRank(j, i).boxChecked Then
                            stopKnob(n).x = xStart
                            stopKnob(n).y = yBegin
                            ' need_Tremulant_Knob becomes True as soon as any checked rank of this
                            ' manual has a positive tremulantID.
                            If stopRank(j, i).tremulantID > 0 Then
                                manual(j).need_Tremulant_Knob = True
                            End If
                            ' The knob is placed first. Only when the current column already holds
                            ' max_stops_per_colonn knobs is it moved to the top of the next
                            ' column; with 9 per column, a manual's 10th knob starts column two.
                            If stopcounter = max_stops_per_colonn Then
                                xStart += zoneDrawknob.gapX
                                yBegin = zoneDrawknob.y
                                stopKnob(n).x = xStart
                                stopKnob(n).y = yBegin
                                stopcounter = 0
                            End If
                            yBegin += zoneDrawknob.gapY
                            stopcounter += 1
                            n += 1
                        End If
                    Next i
                    dbug.RTB.Text &= vbCrLf & "stopcounter=" & stopcounter
                    dbug.RTB.Text &= vbCrLf & "manual(" & j & ").numberOfStops=" & manual(j).numberOfStops
                    ' The tremulant knob takes the slot after the last stop. It wraps to a new
                    ' column by the same rule when the last column is full.
                    If manual(j).need_Tremulant_Knob Then
                        tremulant(j).x = xStart
                        tremulant(j).y = yBegin
                        If stopcounter = max_stops_per_colonn Then
                            xStart += zoneDrawknob.gapX
                            yBegin = zoneDrawknob.y
                            tremulant(j).x = xStart
                            tremulant(j).y = yBegin
                        End If
                    End If
                    ' Each manual starts in a fresh column, so two manuals never share a column.
                    xStart += zoneDrawknob.gapX
                End If
            Next j
        End With
    End Sub

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    Public Sub compute_zone_keyboards()
        Dim j As Integer
        With zoneKeyboards

            .x = 40
            .y = 40
            ' Every inactive manual among Great, Swell, Positive and choir pushes the keyboard
            ' zone 80 pixels lower; with all four active, the zone starts at y = 40.
            If manual(Great).is_Actived = False Then
                .y += 80
            End If
            If manual(Swell).is_Actived = False Then
                .y += 80
            End If
            If manual(Positive).is_Actived = False Then
                .y += 80
            End If
            If manual(choir).is_Actived = False Then
                .y += 80
            End If
            .w = 380
            ' The bottom 240 pixels stay free below the keyboards. With screenH = 680 and all four
            ' active, .h = 680 - 40 - 240 = 400.
            .h = screenH - .y - 240
            Dim totalManuals As Integer
            Dim gapKbd As Integer
            Dim yStart As Integer
            Dim i As Integer
            totalManuals = 0
            ' Every manual gets the zone's x whether active or not, while y is set below only for
            ' the active ones.
            For i = 0 To nbr_of_manuals - 1
                manual(i).x = .x
                manual(i).divisionalsPosX1 = .x

                If manual(i).is_Actived = True Then
                    totalManuals += 1
                End If
            Next
            ' The height is shared evenly among the active manuals: 400 / 4 gives a 100-pixel gap.
            ' The count includes every active index below nbr_of_manuals, not just the four placed
            ' here.
            gapKbd = .h / totalManuals
            yStart = .y

            ' Active manuals are stacked from the top in the order choir, Positive, Swell, Great,
            ' skipping inactive ones, so Great ends up lowest. Each manual's divisional buttons
            ' sit 45 pixels below its y.
            If manual(choir).is_Actived = True Then
                manual(choir).y = yStart
                manual(choir).divisionalsPosY = yStart + 45
                manual(choir).divisionalsPosX2 = .x + 30 * manual(choir).numberOfDivisionals
                yStart += gapKbd
            End If

            If manual(Positive).is_Actived = True Then
                manual(Positive).y = yStart
                manual(Positive).divisionalsPosY = yStart + 45
                manual(Positive).divisionalsPosX2 = .x + 30 * manual(Positive).numberOfDivisionals
                yStart = yStart + gapKbd
            End If

            If manual(Swell).is_Actived = True Then
                manual(Swell).y = yStart
                manual(Swell).divisionalsPosY = yStart + 45
                manual(Swell).divisionalsPosX2 = .x + 30 * manual(Swell).numberOfDivisionals
                yStart = yStart + gapKbd
            End If

            If manual(Great).is_Actived = True Then
                manual(Great).y = yStart
                manual(Great).divisionalsPosY = yStart + 45
                manual(Great).divisionalsPosX2 = .x + 30 * manual(Great).numberOfDivisionals
                yStart = yStart + gapKbd
            End If
        End With
    End Sub

End Class
