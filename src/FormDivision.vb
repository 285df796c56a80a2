''' <summary>
''' Edits the wind settings of each organ division held in the shared manual array, and three noise
''' flags kept on FormMain. A radio button picks the division. Its handler first stores the index in
''' divNbr and then calls show_values, which fills the text boxes and wind check box from that
''' division's record. Filling those controls raises their change handlers, which write the text
''' straight back into manual(divNbr). So divNbr must be set before show_values, or one division's
''' values would be copied into another. The default and randomise actions rewrite the records of
''' several divisions, and only randomise refreshes the display.
''' </summary>
Public Class FormDivision
    ''' <summary>
    ''' Index into manual of the division being edited; every TextChanged handler writes to this
    ''' slot.
    ''' </summary>
    Private divNbr As Integer = Manuals.ii_Great
    Private db As Single
    ''' <summary>
    ''' Scratch text shared by the TextChanged handlers; nothing in it is read between calls.
    ''' </summary>
    Private str As String
    Private Sub FormDivision_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If Great was not already checked, this raises its CheckedChanged handler, which sets
        ' divNbr and shows the Great values; the next line sets divNbr either way.
        RadioButtonGreat.Checked = True
        divNbr = Manuals.ii_Great
        ' Setting these boxes raises their CheckedChanged handlers, which copy the same value back
        ' to FormMain, so the flags are left as they were.
        CheckBoxKeyAction.Checked = FormMain.KeyActionNoiseWanted
        CheckBoxStopAction.Checked = FormMain.StopActionNoiseWanted
        CheckBoxBlowerNoise.Checked = FormMain.blowerNoiseWanted
    End Sub

    Private Sub Menu_CloseThisWindow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_CloseThisWindow.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button losing the check and the one gaining it; only the
    ''' one gaining it sets divNbr and shows its values.
    ''' </summary>
    Private Sub RadioButtonPedal_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPedal.CheckedChanged
        If RadioButtonPedal.Checked Then
            divNbr = Manuals.i_Pedal
            show_values(Manuals.i_Pedal)
        End If
    End Sub

    Private Sub RadioButtonGreat_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonGreat.CheckedChanged
        If RadioButtonGreat.Checked Then
            divNbr = Manuals.ii_Great
            show_values(Manuals.ii_Great)
        End If
    End Sub

    Private Sub RadioButtonSwell_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonSwell.CheckedChanged
        If RadioButtonSwell.Checked Then
            divNbr = Manuals.iii_Swell
            show_values(Manuals.iii_Swell)
        End If
    End Sub

    Private Sub RadioButtonPositive_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPositive.CheckedChanged
        If RadioButtonPositive.Checked Then
            divNbr = Manuals.iv_Positive
            show_values(Manuals.iv_Positive)
        End If
    End Sub

    Private Sub RadioButtonChoir_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonChoir.CheckedChanged
        If RadioButtonChoir.Checked Then
            divNbr = Manuals.v_Choir
            show_values(Manuals.v_Choir)
        End If
    End Sub
    ''' <summary>
    ''' Writes the same fixed text values into one division's record; windEnabled is left as it is,
    ''' and the text boxes are not refreshed here.
    ''' </summary>
    Public Sub Set_defaultValues(div As Integer)
        With manual(div)
            .volMetresCubed = "2"
            .areaMetresSquared = "1.8"
            .dampingCoeff = "10"
            .pressureDrop = "5"
            .flowRateDiv = "5"
        End With
    End Sub

    Private Sub show_values(div As Integer)
        ' Only the exact text "Y" ticks the box. Changing the box raises
        ' WindCheckBox_CheckedChanged, which then stores "Y" or "N" for the checked division, so a
        ' record holding some other value keeps it only if the box was already clear.
        If manual(div).windEnabled = "Y" Then
            WindCheckBox.Checked = True
        Else
            WindCheckBox.Checked = False
        End If
        ' Each assignment raises that box's TextChanged handler, which writes the text back into
        ' manual(divNbr).
        TextBoxCubed.Text = manual(div).volMetresCubed.ToString
        TextBoxSquared.Text = manual(div).areaMetresSquared.ToString
        TextBoxCoeff.Text = manual(div).dampingCoeff
        TextBoxDrop.Text = manual(div).pressureDrop
        TextBoxFlowRate.Text = manual(div).flowRateDiv
    End Sub

    Private Sub Menu_SetDefaultValues_Click(sender As Object, e As EventArgs) Handles Menu_SetDefaltValues.Click
        ' Covers the five named divisions, whereas the randomise loop walks nbr_of_manuals
        ' entries.
        Set_defaultValues(Manuals.i_Pedal)
        Set_defaultValues(Manuals.ii_Great)
        Set_defaultValues(Manuals.iii_Swell)
        Set_defaultValues(Manuals.iv_Positive)
        Set_defaultValues(Manuals.v_Choir)
    End Sub

    Private Sub TextBoxCubed_TextChanged(sender As Object, e As EventArgs) Handles TextBoxCubed.TextChanged
        str = TextBoxCubed.Text
        ' An empty box stores "2" in the record while the box itself stays empty, so the record
        ' and the display can differ until the division is shown again.
        If str = "" Then
            str = "2"
        End If
        manual(divNbr).volMetresCubed = str
        str = str.Replace(",", ".")
    End Sub

    Private Sub TextBoxSquared_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSquared.TextChanged
        str = TextBoxSquared.Text
        If str = "" Then
            str = "1.8"
        End If
        manual(divNbr).areaMetresSquared = str
        str = str.Replace(",", ".")
    End Sub

    Private Sub TextBoxCoeff_TextChanged(sender As Object, e As EventArgs) Handles TextBoxCoeff.TextChanged
        str = TextBoxCoeff.Text
        If str = "" Then
            ' Empty stores "25", not the "10" that Set_defaultValues writes.
            str = "25"
        End If
        manual(divNbr).dampingCoeff = str
        str = str.Replace(",", ".")
    End Sub

    Private Sub TextBoxDrop_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDrop.TextChanged
        str = TextBoxDrop.Text
        If str = "" Then
            str = "2"
        End If
        manual(divNbr).pressureDrop = str
        str = str.Replace(",", ".")
    End Sub
    Private Sub TextBoxFlowRate_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFlowRate.TextChanged
        str = TextBoxFlowRate.Text
        If str = "" Then
            str = "5"
        End If
        ' IsNumeric runs first so that CDbl below never receives text it cannot convert.
        If Not IsNumeric(str) Then
            str = "5"
        End If
        ' The value is rounded before the range test, so "0.6" passes as 1 and is stored as typed.
        ' Anything outside 1 to 20 stores "5", however large.
        If Math.Round(CDbl(str)) < 1 Or Math.Round(CDbl(str)) > 20 Then
            str = "5"
        End If
        manual(divNbr).flowRateDiv = str
        str = str.Replace(",", ".")
    End Sub
    ''' <summary>
    ''' Hooked to MouseHover despite the name, as are the other label handlers below; the tip is
    ''' placed relative to the form, not the label.
    ''' </summary>
    Private Sub LabelDamping_Click(sender As Object, e As EventArgs) Handles LabelDamping.MouseHover
        Dim txt As String = "This value determines the amount of damping applied to the reservoir bellows, and thus how quickly any
oscillations in wind pressure will die away following changes in wind demand.  A value in the range of 5 - 10 usually provides a good starting.Higher values give less oscillations."
        ToolTip2.Show(txt, Me)
    End Sub

    Private Sub LabelDrop_Click(sender As Object, e As EventArgs) Handles LabelDrop.MouseHover
        Dim txt As String = "This value determines the flow capacity of the generated wind-trunk between the reservoir and the wind-chest,
and thus the drop in pressure when then wind demand is high (termed 'wind robbing').
Increasing this value increases the amount of 'wind robbing' under situations of high wind demand. 
A value in the range of 1 - 10 usually provides a good starting point."
        ToolTip2.Show(txt, Me)
    End Sub

    Private Sub LabelFlowRate_click(sender As Object, e As EventArgs) Handles LabelFlowRate.MouseHover
        Dim txt As String = "The flow rate through the pipework can be randomized so that it fluctuates slightly in realtime, imparting movement to the speech of the pipes. This parameter determines the
maximum amount by which the flow is allowed to vary, specified as a percentage of the
normal flow.
A setting in the range 2- 8 may be a good starting point. "
        ToolTip2.Show(txt, Me)
    End Sub
    ''' <summary>
    ''' Writes straight to the FormMain flag, so the flag changes as soon as the box does, with no
    ''' separate save step.
    ''' </summary>
    Private Sub CheckBoxKeyAction_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxKeyAction.CheckedChanged
        FormMain.KeyActionNoiseWanted = CheckBoxKeyAction.Checked
    End Sub

    Private Sub CheckBoxKeyAction_tooltip(sender As Object, e As EventArgs) Handles CheckBoxKeyAction.MouseHover
        Dim txt As String = "This setting determines whether each of the
division’s keys will trigger a random ‘pipe’ from a special rank (rankID = 100)"
        ToolTip2.Show(txt, Me)
    End Sub

    Private Sub CheckBoxStopAction_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxStopAction.CheckedChanged
        FormMain.StopActionNoiseWanted = CheckBoxStopAction.Checked
    End Sub

    Private Sub CheckBoxBlowerNoise_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxBlowerNoise.CheckedChanged
        FormMain.blowerNoiseWanted = CheckBoxBlowerNoise.Checked
    End Sub

    Private Sub ButtonRandomise_Click(sender As Object, e As EventArgs) Handles ButtonRandomise.Click
        Dim n As Integer 'division number
        For n = 0 To nbr_of_manuals - 1
            With manual(n)
                ' Int(Rnd() * 20) is 0 to 19, so the volume is 5.0 to 6.9 in steps of 0.1; by the
                ' same reckoning the area is 9.0 to 11.1, damping 4 to 12 and pressure drop 1 to
                ' 12.
                .volMetresCubed = (5 + Int(Rnd() * 20) / 10).ToString
                .areaMetresSquared = (9 + Int(Rnd() * 22) / 10).ToString
                .dampingCoeff = (4 + Int(Rnd() * 9)).ToString
                .pressureDrop = (1 + Int(Rnd() * 12)).ToString
                ' Int(Rnd() * 25) / 4 gives 0 to 6 in quarter steps, so the flow rate is 4 to 10,
                ' inside the 1 to 20 range that TextBoxFlowRate_TextChanged accepts.
                .flowRateDiv = (4 + Int(Rnd() * 25) / 4).ToString
            End With
        Next
        ' Only the visible division is redisplayed; its text boxes then pass the new values back
        ' through the TextChanged handlers into the same record.
        If RadioButtonPedal.Checked Then
            show_values(Manuals.i_Pedal)
        End If
        If RadioButtonGreat.Checked Then
            show_values(Manuals.ii_Great)
        End If
        If RadioButtonSwell.Checked Then
            show_values(Manuals.iii_Swell)
        End If
        If RadioButtonPositive.Checked Then
            show_values(Manuals.iv_Positive)
        End If
        If RadioButtonChoir.Checked Then
            show_values(Manuals.v_Choir)
        End If
    End Sub

    ''' <summary>
    ''' Writes to whichever division's radio button is checked, which matches divNbr once any radio
    ''' handler has run. It runs both when the user ticks the box and when show_values sets it.
    ''' </summary>
    Private Sub WindCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles WindCheckBox.CheckedChanged
        If RadioButtonPedal.Checked Then
            If WindCheckBox.Checked Then
                manual(Manuals.i_Pedal).windEnabled = "Y"
            Else
                manual(Manuals.i_Pedal).windEnabled = "N"
            End If
        End If
        If RadioButtonGreat.Checked Then
            If WindCheckBox.Checked Then
                manual(Manuals.ii_Great).windEnabled = "Y"
            Else
                manual(Manuals.ii_Great).windEnabled = "N"
            End If
        End If
        If RadioButtonSwell.Checked Then
            If WindCheckBox.Checked Then
                manual(Manuals.iii_Swell).windEnabled = "Y"
            Else
                manual(Manuals.iii_Swell).windEnabled = "N"
            End If
        End If
        If RadioButtonPositive.Checked Then
            If WindCheckBox.Checked Then
                manual(Manuals.iv_Positive).windEnabled = "Y"
            Else
                manual(Manuals.iv_Positive).windEnabled = "N"
            End If
        End If
        If RadioButtonChoir.Checked Then
            If WindCheckBox.Checked Then
                manual(Manuals.v_Choir).windEnabled = "Y"
            Else
                manual(Manuals.v_Choir).windEnabled = "N"
            End If
        End If
    End Sub
End Class
