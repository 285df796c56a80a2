Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Divisionals"

    ''' <summary>
    ''' Each spinner holds the number of divisional buttons of one manual, 0 Pedal to 4 Choir. The
    ''' COD loader sets these spinners, so a loaded count reaches the manual through them.
    ''' </summary>
    Private Sub NumericPedal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericPedal.ValueChanged
        manual(Pedal).numberOfDivisionals = NumericPedal.Value
    End Sub

    Private Sub NumericGreat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericGreat.ValueChanged
        manual(Great).numberOfDivisionals = NumericGreat.Value
    End Sub

    Private Sub NumericSwell_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericSwell.ValueChanged
        manual(Swell).numberOfDivisionals = NumericSwell.Value
    End Sub

    Private Sub NumericPositive_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericPositive.ValueChanged
        manual(Positive).numberOfDivisionals = NumericPositive.Value
    End Sub

    Private Sub NumericChoir_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericChoir.ValueChanged
        manual(choir).numberOfDivisionals = NumericChoir.Value
    End Sub

#End Region

#Region "Active stop"

    ''' <summary>
    ''' Like NumericPipesLayout, these write on every change, including those PanelParamStop_Paint and
    ''' StopsButtons_MouseDown make when they show a stop, which store the shown value back into it.
    ''' </summary>
    Private Sub NumericSwellBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericSwellBox.ValueChanged
        stopRank(activeManual, activeRank).swellBoxModel = NumericSwellBox.Value
    End Sub

    Private Sub NumericTruncation_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericTruncation.ValueChanged
        stopRank(activeManual, activeRank).truncationMode = NumericTruncation.Value
    End Sub

    ''' <summary>
    ''' Model 0 to 5 is the one PanelSamples_Paint maps back to the button. Any model but 0 puts the
    ''' stop on its manual's tremulant; the unchecking event of the other button changes nothing.
    ''' </summary>
    Private Sub select_tremulant(ByVal model As Integer, ByVal button As RadioButton)
        If Not button.Checked Then Exit Sub
        With stopRank(activeManual, activeRank)
            .tremulantModel = model
            If model = 0 Then
                .tremulantID = 0
                LabelTremulant.Text = ""
            Else
                .tremulantID = manual(activeManual).tremID
                LabelTremulant.Text = manual(activeManual).tremID.ToString
            End If
        End With
    End Sub

    Private Sub RadioButtonNoTremulant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonNoTremulant.CheckedChanged
        select_tremulant(0, RadioButtonNoTremulant)
    End Sub

    Private Sub RadioButtonTremFlute8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTremFlute8.CheckedChanged
        select_tremulant(1, RadioButtonTremFlute8)
    End Sub

    Private Sub RadioButtonTremGambe8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTremGambe8.CheckedChanged
        select_tremulant(2, RadioButtonTremGambe8)
    End Sub

    Private Sub RadioButtonTremTrumpet8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTremTrumpet8.CheckedChanged
        select_tremulant(3, RadioButtonTremTrumpet8)
    End Sub

    Private Sub RadioButtonTremSalicet4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTremSalicet4.CheckedChanged
        select_tremulant(4, RadioButtonTremSalicet4)
    End Sub

    Private Sub RadioButtonTremPiccolo2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTremPiccolo2.CheckedChanged
        select_tremulant(5, RadioButtonTremPiccolo2)
    End Sub

    ''' <summary>
    ''' Same rule as the "all enclosed" menus: the item toggles itself, and only turning it on
    ''' changes data, on every rank of manual 2. A model of 0 becomes 1, so no stop on the Swell
    ''' tremulant shows "None", whose button would take the stop off again.
    ''' </summary>
    Private Sub AllSwellWithTremulant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAllSwellWithTremulant.Click
        Dim r As Integer
        menuAllSwellWithTremulant.Checked = Not (menuAllSwellWithTremulant.Checked)
        If menuAllSwellWithTremulant.Checked = True Then
            For r = 0 To structures.nbr_Of_Ranks - 1
                structures.stopRank(Swell, r).tremulantID = manual(Swell).tremID
                If structures.stopRank(Swell, r).tremulantModel = 0 Then structures.stopRank(Swell, r).tremulantModel = 1
            Next
        End If
    End Sub

#End Region

#Region "Menu choices"

    ''' <summary>
    ''' Ticks the chosen item and unticks the other items of its submenu.
    ''' </summary>
    Private Sub tick_menu_item(ByVal item As ToolStripMenuItem)
        For Each other As ToolStripMenuItem In item.Owner.Items
            other.Checked = (other Is item)
        Next
    End Sub

    Private Sub MenuYGap10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuYGap10.Click
        knob_Y_Gap = 10
        tick_menu_item(MenuYGap10)
    End Sub

    Private Sub MenuYGap20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuYGap20.Click
        knob_Y_Gap = 20
        tick_menu_item(MenuYGap20)
    End Sub

    Private Sub MenuYGap30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuYGap30.Click
        knob_Y_Gap = 30
        tick_menu_item(MenuYGap30)
    End Sub

    ''' <summary>
    ''' Each font item shows the face name it selects.
    ''' </summary>
    Private Sub Menu_Font_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Font_Arial.Click, Menu_Font_ArialBold.Click,
Menu_Font_Comic.Click, Menu_Font_Georgia.Click, Menu_Font_Times.Click, Menu_Font_Verdana.Click
        drawstopFontName = sender.Text
        tick_menu_item(sender)
    End Sub

    ''' <summary>
    ''' sampleRate codes: 1 for 48 000, 2 for 44 100, 3 for 22 050 and 4 for 96 000.
    ''' </summary>
    Private Sub MenuSampleRate22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSampleRate22.Click
        sampleRate = 3
        tick_menu_item(MenuSampleRate22)
    End Sub

    Private Sub MenuSampleRate44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSampleRate44.Click
        sampleRate = 2
        tick_menu_item(MenuSampleRate44)
    End Sub

    Private Sub MenuSampleRate48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSampleRate48.Click
        sampleRate = 1
        tick_menu_item(MenuSampleRate48)
    End Sub

    Private Sub MenuSampleRate96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSampleRate96.Click
        sampleRate = 4
        tick_menu_item(MenuSampleRate96)
    End Sub

    ''' <summary>
    ''' A strong flow is a steady wind: while the item is ticked no division runs the wind model,
    ''' and unticking it turns the model back on for all of them, as a new organ has it.
    ''' </summary>
    Private Sub StrongWindFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuStrongWindFlow.Click
        Dim j As Integer
        menuStrongWindFlow.Checked = Not menuStrongWindFlow.Checked
        For j = 0 To nbr_of_manuals - 1
            manual(j).windEnabled = If(menuStrongWindFlow.Checked, "N", "Y")
        Next
    End Sub

    ''' <summary>
    ''' The fifth label picture, in the same choice group as the four in FormMain.HelpAndParameters.vb.
    ''' </summary>
    Private Sub PictureBoxLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxLabel5.Click
        labelstyle = 45
        PictureBoxLabel01.BorderStyle = BorderStyle.None
        PictureBoxLabel2.BorderStyle = BorderStyle.None
        PictureBoxLabel03.BorderStyle = BorderStyle.None
        PictureBoxLabel4.BorderStyle = BorderStyle.None
        PictureBoxLabel5.BorderStyle = BorderStyle.Fixed3D
    End Sub

#End Region

#Region "Files"

    Private Sub MenuResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuResetAll.Click
        init_All_New()
        init_remaining()
    End Sub

    Private Sub MenuQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuQuit.Click
        End
    End Sub

#End Region

End Class
