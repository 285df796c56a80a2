' Lays out two regions of the main form and sizes a progress bar. The pedal zone is a fixed 380 by
' 240 box along the bottom edge near the left, holding the pedal divisionals and one swell box per
' manual. The coupler zone starts at x = 400 under the drawknob zone, and each coupler that is
' both checked and enabled gets the next cell of a left-to-right, top-to-bottom grid. Both layout
' routines write into form-level state (ZonePedals, ZoneCouplers, manual(), coupler()) instead of
' returning values. The coupler layout reads ZoneDrawknob.h, so the drawknob zone must be sized
' before it runs.
Imports System.Drawing.Imaging
Imports System.Security
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form


#Region "Computing stuff"

    ''' <summary>
    ''' Sets the pedal zone rectangle, then places the pedal divisionals and the five swell boxes
    ''' relative to it, so every position here moves with screenH.
    ''' </summary>
    Public Sub compute_zone_pedals()
        Dim yPedalKbd, i As Integer

        ' The zone is anchored to the bottom of the screen: on a 1080-pixel-high screen y = 840
        ' and the box ends at y = 1080; x and size do not depend on the screen.
        With ZonePedals : .x = 40 : .y = screenH - 240 : .w = 380 : .h = 240 : End With

        ' --- compute positions of divisionals in Pedals
        yPedalKbd = ZonePedals.y + 120  'position of the divisionals is below the swellboxes
        ' Divisional and keyboard positions are written only for an active pedal manual; an
        ' inactive one keeps whatever values it already had.
        If manual(Pedal).is_Actived Then
            manual(Pedal).divisionalsPosY = yPedalKbd + 60
            ' The divisionals' right edge grows 30 pixels per divisional from the zone's left
            ' edge, so 4 divisionals give 40 + 120 = 160; zero divisionals gives 40.
            manual(Pedal).divisionalsPosX2 = ZonePedals.x + 30 * manual(Pedal).numberOfDivisionals
            manual(Pedal).y = yPedalKbd
        End If

        ' This call runs after the pedal divisionals are placed and before the swell boxes are,
        ' and this routine does not use its result.
        count_the_enclosures()

        ' --- compute positions of Swell Zone Knobs
        For i = 0 To 4
            ' Swell boxes are spaced 76 pixels apart from the zone's left edge for all five
            ' manuals, active or not: manual 0 at x = 40, manual 4 at x = 344, all on the zone's
            ' top line.
            manual(i).swellBoxX = ZonePedals.x + 76 * i
            manual(i).swellBoxY = ZonePedals.y
        Next

    End Sub

    ''' <summary>
    ''' Places each selected coupler on a grid inside the coupler zone, then marks which couplers
    ''' got a slot. The 44 checkboxes are tested in order and checkbox N always maps to coupler(N -
    ''' 1), so coupler indices stay fixed even when some are skipped.
    ''' </summary>
    Public Sub compute_zone_couplers()
        Dim i, nbrR, nbrC, currrentX, currrentY, limitX As Integer

        ' -- define the zone
        With ZoneCouplers
            .x = 400
            ' The zone starts 40 pixels below the top plus the drawknob zone's height, so it sits
            ' directly under that zone and depends on its height having been computed already.
            .y = 40 + ZoneDrawknob.h
            .w = screenW - .x - 20
            ' The zone takes 27 percent of the screen height left after a 60-pixel margin; on a
            ' 1080-pixel screen that is 1020 * 0.27 = 275.4.
            .h = (screenH - 60) * 0.27
            ' ---- coupleur
            nbrR = .h / (customButton(knobSelectedStyle).h + knob_Y_Gap)
            ' One row step is a button's height plus the shared vertical gap, using the size of
            ' the currently selected button style.
            .gapY = customButton(knobSelectedStyle).h + knob_Y_Gap
            ' One column step is a button's width plus a fixed 10-pixel gap.
            .gapX = customButton(knobSelectedStyle).w + 10
            ' Int floors the Double quotient, so a 1500-wide zone with a 100-pixel step gives
            ' exactly 15 columns and a 1550-wide zone still gives 15.
            nbrC = Int(.w / .gapX)
        End With

        ' load couplers positions 
        For i = 0 To nbr_of_couplers - 1
            ' Every coupler is cleared to (0, 0) before placement, because the flag loop at the
            ' end treats a zero coordinate as not placed; skipping this would leave stale
            ' positions from an earlier layout counted as placed.
            coupler(i).x = 0 : coupler(i).y = 0
        Next
        ' limitX is the last x at which a full button still fits. With screenW = 1920 and gapX =
        ' 100, w = 1500 and limitX = 400 + 1500 - 100 = 1800, so slots sit at 400, 500 ... 1800
        ' (15 per row) and the cursor wraps once it reaches 1900.
        currrentX = ZoneCouplers.x : currrentY = ZoneCouplers.y : limitX = ZoneCouplers.x + ZoneCouplers.w - ZoneCouplers.gapX - 0
        ' i is the coupler index tied to each checkbox, not a count of placed couplers.
        i = 0

        ' A coupler gets a slot only when its checkbox is both checked and enabled; a checked but
        ' disabled box is treated as unselected and keeps (0, 0).
        If (CheckBoxCoupler01.Checked = True) And (CheckBoxCoupler01.Enabled = True) Then
            ' The slot is assigned before the cursor moves, so the wrap check decides where the
            ' next coupler goes, not this one.
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            ' The wrap resets X and moves down one row together, and only when the cursor has passed
            ' limitX. The same holds for every coupler block below.
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        ' The index advances whether or not the coupler was placed, keeping checkbox 02 on
        ' coupler(1) even when checkbox 01 is off.
        i = i + 1
        If (CheckBoxCoupler02.Checked = True) And (CheckBoxCoupler02.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler03.Checked = True) And (CheckBoxCoupler03.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler04.Checked = True) And (CheckBoxCoupler04.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler05.Checked = True) And (CheckBoxCoupler05.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler06.Checked = True) And (CheckBoxCoupler06.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler07.Checked = True) And (CheckBoxCoupler07.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler08.Checked = True) And (CheckBoxCoupler08.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler09.Checked = True) And (CheckBoxCoupler09.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler10.Checked = True) And (CheckBoxCoupler10.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler11.Checked = True) And (CheckBoxCoupler11.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler12.Checked = True) And (CheckBoxCoupler12.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler13.Checked = True) And (CheckBoxCoupler13.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler14.Checked = True) And (CheckBoxCoupler14.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler15.Checked = True) And (CheckBoxCoupler15.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler16.Checked = True) And (CheckBoxCoupler16.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler17.Checked = True) And (CheckBoxCoupler17.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler18.Checked = True) And (CheckBoxCoupler18.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler19.Checked = True) And (CheckBoxCoupler19.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler20.Checked = True) And (CheckBoxCoupler20.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler21.Checked = True) And (CheckBoxCoupler21.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler22.Checked = True) And (CheckBoxCoupler22.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler23.Checked = True) And (CheckBoxCoupler23.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler24.Checked = True) And (CheckBoxCoupler24.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler25.Checked = True) And (CheckBoxCoupler25.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler26.Checked = True) And (CheckBoxCoupler26.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler27.Checked = True) And (CheckBoxCoupler27.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler28.Checked = True) And (CheckBoxCoupler28.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler29.Checked = True) And (CheckBoxCoupler29.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler30.Checked = True) And (CheckBoxCoupler30.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler31.Checked = True) And (CheckBoxCoupler31.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler32.Checked = True) And (CheckBoxCoupler32.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler33.Checked = True) And (CheckBoxCoupler33.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler34.Checked = True) And (CheckBoxCoupler34.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler35.Checked = True) And (CheckBoxCoupler35.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler36.Checked = True) And (CheckBoxCoupler36.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler37.Checked = True) And (CheckBoxCoupler37.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler38.Checked = True) And (CheckBoxCoupler38.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler39.Checked = True) And (CheckBoxCoupler39.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler40.Checked = True) And (CheckBoxCoupler40.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler41.Checked = True) And (CheckBoxCoupler41.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler42.Checked = True) And (CheckBoxCoupler42.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        If (CheckBoxCoupler43.Checked = True) And (CheckBoxCoupler43.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If
        i = i + 1
        ' This is index 43; coupler entries above it are never placed here and so keep (0, 0) from
        ' the reset.
        If (CheckBoxCoupler44.Checked = True) And (CheckBoxCoupler44.Enabled = True) Then
            coupler(i).x = currrentX : coupler(i).y = currrentY
            currrentX = currrentX + ZoneCouplers.gapX
            If currrentX > limitX Then currrentX = ZoneCouplers.x : currrentY = currrentY + ZoneCouplers.gapY
        End If

        With ZoneCouplers
            ' The flag is derived from position rather than from the checkboxes, so it is true
            ' exactly for couplers placed above in this call.
            For i = 0 To nbr_of_couplers - 1
                ' Any placed coupler has x of at least 400 and y of at least 40 from the zone
                ' origin, so the positive test cannot confuse a real slot with the cleared (0, 0).
                If (coupler(i).x > 0) And (coupler(i).y > 0) Then
                    coupler(i).checked = True  ' this is just a Flag 
                Else
                    coupler(i).checked = False
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Menu click handler that flips the manuals-location option and recomputes every layout
    ''' position right away.
    ''' </summary>
    Private Sub ManualsLocationCenter_Click(sender As Object, e As EventArgs) Handles menuManualsLocation.Click
        ' The toggle comes before the recompute, so any read of this menu item's Checked state
        ' during the recompute sees the new value.
        menuManualsLocation.Checked = Not menuManualsLocation.Checked
        compute_All_XY_Positions()
    End Sub

#End Region

#Region "Progress bar"

    ''' <summary>
    ''' Resets the progress bar, sets its Maximum to the number of steps it counts for the current
    ''' selection, and shows it. The count adds fixed steps, one per manual that is checked or
    ''' always written, and three per stop.
    ''' </summary>
    Private Sub Activer_progressbar()
        Dim maxProgress As Integer

        ' everything but manuals
        maxProgress = 2  ' zone_couplers, zone_knobs_generaux

        ' Together with the two fixed steps above, this gives three steps that do not depend on
        ' any selection.
        maxProgress = maxProgress + 1 ' organ
        ' The Great, which CREATE_ODF_ always writes, and each other checked manual add one step.
        ' Five manuals at most adds 5.
        If CheckBox_Add_Pedal.Checked Then maxProgress = maxProgress + 1 ' zones_manual
        ' This manual step is added unconditionally, unlike the checkbox-guarded lines around it.
        maxProgress = maxProgress + 1 ' zones_manual
        If CheckBox_Add_Swell.Checked Then maxProgress = maxProgress + 1 ' zones_manual
        If CheckBox_Add_Positive.Checked Then maxProgress = maxProgress + 1 ' zones_manual
        If CheckBox_Add_Choir.Checked Then maxProgress = maxProgress + 1 ' zones_manual

        ' The couplers, the toolbar (five steps) and the game specs and sound (two steps) are
        ' fixed costs, adding 8 to the total whatever is selected.
        maxProgress = maxProgress + 1 ' couplers_specs
        maxProgress = maxProgress + 5 ' knobs_toolbar
        maxProgress = maxProgress + 2 ' Game Specs + sound


        ' calcul des divisoins sur les claviers 
        Dim d As Integer
        ' All five manual slots are summed whether or not their checkbox is ticked; a manual with
        ' zero stops adds nothing, so unused manuals only count if their stop count is nonzero.
        For d = 0 To 4
            ' Each stop weighs three steps, so a manual with 10 stops adds 30 and one with 30
            ' stops adds 90.
            maxProgress = maxProgress + manual(d).numberOfStops * 3  '--- 3 de plus pour le drop, colors, texte on/off 
        Next

        ' Value is set to 0 so the bar starts empty.
        ProgressBar.Value = 0
        ' With no other manual checked and no stops, the maximum is 2 + 1 + 1 + 1 + 5 + 2 = 12.
        ' Checking Pedal and adding the 90 stop steps above gives 103.
        ProgressBar.Maximum = maxProgress
        ' The bar is shown only after Value and Maximum are set, so it never appears with an
        ' outdated range. ProgressBar.Value must stay between 0 and Maximum or it raises
        ' ArgumentOutOfRangeException.
        ProgressBar.Visible = True

    End Sub
#End Region

End Class
