' Keeps the form's panels and stop buttons in step with the shared organ arrays manual(), Rank(),
' stopRank() and stopTremulantAmp(), always read at the current activeManual and activeRank. The
' Paint handlers only read that state and push it into checkboxes, labels, track bars, numeric
' boxes and radio buttons. The stop buttons write state back: a mouse down turns a stop on or off
' for the active manual, adjusts totalStopsCount, makes that stop the activeRank, and then calls
' the parameter and samples Paint handlers directly so the editor shows the clicked stop. Mouse up
' stops any preview sound, and the tremulant track bar writes its depth back into
' stopTremulantAmp. Option Strict Off lets the code read sender.name and sender.backcolor
' late-bound and put numbers straight into Text properties.
Option Strict Off
Option Explicit On

Imports System.Drawing.Text
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every repaint of the console panel and copies, for each of the five manuals, its
    ''' activation flag into an "Add" checkbox and its key count into a text box. Setting Checked
    ''' raises CheckedChanged only when the value actually changes, so a repaint with unchanged data
    ''' does not fire those events.
    ''' </summary>
    Private Sub PanelConsole_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelConsole.Paint
        ' The manual array is indexed by the named values Pedal, Great, Swell, Positive and choir,
        ' and each one drives its own checkbox.
        CheckBox_Add_Pedal.Checked = manual(Pedal).is_Actived
        CheckBox_Add_Great.Checked = manual(Great).is_Actived
        CheckBox_Add_Swell.Checked = manual(Swell).is_Actived
        CheckBox_Add_Positive.Checked = manual(Positive).is_Actived
        CheckBox_Add_Choir.Checked = manual(choir).is_Actived

        ' numberOfKeys is converted to text implicitly under Option Strict Off. For example, a
        ' value of 56 shows as "56".
        TextBoxKeyPedal.Text = manual(Pedal).numberOfKeys
        TextBoxKeyGreat.Text = manual(Great).numberOfKeys
        TextBoxKeySwell.Text = manual(Swell).numberOfKeys
        TextBoxKeyPosit.Text = manual(Positive).numberOfKeys
        TextBoxKeyChoir.Text = manual(choir).numberOfKeys
    End Sub

    ''' <summary>
    ''' Recolors the 90 stop buttons for the manual now being edited. Button cbN shows
    ''' stopRank(activeManual, N - 1), so index 0 maps to cb01 and index 89 maps to CB90. The second
    ''' dimension of stopRank must therefore reach at least 89. Switching activeManual and
    ''' repainting this panel is enough to show another manual's registration.
    ''' </summary>
    Private Sub PanelRank_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelRank.Paint
        'Here, what is displayed in the panel rank deppends on the active manual.

        'PANEL RANKS
        If (stopRank(activeManual, 0).boxChecked = True) Then
            ' Orange means on and LightGray means off. StopsButtons_MouseDown compares a button's
            ' BackColor with Color.Orange to decide whether to change totalStopsCount, so these
            ' two colors must stay the same in both places.
            cb01.BackColor = Drawing.Color.Orange
        Else
            cb01.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 1).boxChecked = True) Then
            cb02.BackColor = Drawing.Color.Orange
        Else
            cb02.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 2).boxChecked = True) Then
            cb03.BackColor = Drawing.Color.Orange
        Else
            cb03.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 3).boxChecked = True) Then
            cb04.BackColor = Drawing.Color.Orange
        Else
            cb04.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 4).boxChecked = True) Then
            cb05.BackColor = Drawing.Color.Orange
        Else
            cb05.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 5).boxChecked = True) Then
            cb06.BackColor = Drawing.Color.Orange
        Else
            cb06.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 6).boxChecked = True) Then
            cb07.BackColor = Drawing.Color.Orange
        Else
            cb07.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 7).boxChecked = True) Then
            cb08.BackColor = Drawing.Color.Orange
        Else
            cb08.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 8).boxChecked = True) Then
            cb09.BackColor = Drawing.Color.Orange
        Else
            cb09.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 9).boxChecked = True) Then
            cb10.BackColor = Drawing.Color.Orange
        Else
            cb10.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 10).boxChecked = True) Then
            cb11.BackColor = Drawing.Color.Orange
        Else
            cb11.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 11).boxChecked = True) Then
            cb12.BackColor = Drawing.Color.Orange
        Else
            cb12.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 12).boxChecked = True) Then
            cb13.BackColor = Drawing.Color.Orange
        Else
            cb13.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 13).boxChecked = True) Then
            cb14.BackColor = Drawing.Color.Orange
        Else
            cb14.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 14).boxChecked = True) Then
            cb15.BackColor = Drawing.Color.Orange
        Else
            cb15.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 15).boxChecked = True) Then
            cb16.BackColor = Drawing.Color.Orange
        Else
            cb16.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 16).boxChecked = True) Then
            cb17.BackColor = Drawing.Color.Orange
        Else
            cb17.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 17).boxChecked = True) Then
            cb18.BackColor = Drawing.Color.Orange
        Else
            cb18.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 18).boxChecked = True) Then
            cb19.BackColor = Drawing.Color.Orange
        Else
            cb19.BackColor = Drawing.Color.LightGray
        End If

        ' The mapping stays one-to-one past 20: index 19 goes to cb20, and every later index
        ' follows the same N - 1 rule.
        If (stopRank(activeManual, 19).boxChecked = True) Then
            cb20.BackColor = Drawing.Color.Orange
        Else
            cb20.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 20).boxChecked = True) Then
            cb21.BackColor = Drawing.Color.Orange
        Else
            cb21.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 21).boxChecked = True) Then
            cb22.BackColor = Drawing.Color.Orange
        Else
            cb22.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 22).boxChecked = True) Then
            cb23.BackColor = Drawing.Color.Orange
        Else
            cb23.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 23).boxChecked = True) Then
            cb24.BackColor = Drawing.Color.Orange
        Else
            cb24.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 24).boxChecked = True) Then
            cb25.BackColor = Drawing.Color.Orange
        Else
            cb25.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 25).boxChecked = True) Then
            cb26.BackColor = Drawing.Color.Orange
        Else
            cb26.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 26).boxChecked = True) Then
            cb27.BackColor = Drawing.Color.Orange
        Else
            cb27.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 27).boxChecked = True) Then
            cb28.BackColor = Drawing.Color.Orange
        Else
            cb28.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 28).boxChecked = True) Then
            cb29.BackColor = Drawing.Color.Orange
        Else
            cb29.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 29).boxChecked = True) Then
            cb30.BackColor = Drawing.Color.Orange
        Else
            cb30.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 30).boxChecked = True) Then
            cb31.BackColor = Drawing.Color.Orange
        Else
            cb31.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 31).boxChecked = True) Then
            cb32.BackColor = Drawing.Color.Orange
        Else
            cb32.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 32).boxChecked = True) Then
            cb33.BackColor = Drawing.Color.Orange
        Else
            cb33.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 33).boxChecked = True) Then
            cb34.BackColor = Drawing.Color.Orange
        Else
            cb34.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 34).boxChecked = True) Then
            cb35.BackColor = Drawing.Color.Orange
        Else
            cb35.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 35).boxChecked = True) Then
            cb36.BackColor = Drawing.Color.Orange
        Else
            cb36.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 36).boxChecked = True) Then
            cb37.BackColor = Drawing.Color.Orange
        Else
            cb37.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 37).boxChecked = True) Then
            cb38.BackColor = Drawing.Color.Orange
        Else
            cb38.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 38).boxChecked = True) Then
            cb39.BackColor = Drawing.Color.Orange
        Else
            cb39.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 39).boxChecked = True) Then
            cb40.BackColor = Drawing.Color.Orange
        Else
            cb40.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 40).boxChecked = True) Then
            cb41.BackColor = Drawing.Color.Orange
        Else
            cb41.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 41).boxChecked = True) Then
            cb42.BackColor = Drawing.Color.Orange
        Else
            cb42.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 42).boxChecked = True) Then
            cb43.BackColor = Drawing.Color.Orange
        Else
            cb43.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 43).boxChecked = True) Then
            cb44.BackColor = Drawing.Color.Orange
        Else
            cb44.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 44).boxChecked = True) Then
            cb45.BackColor = Drawing.Color.Orange
        Else
            cb45.BackColor = Drawing.Color.LightGray
        End If

        If (stopRank(activeManual, 45).boxChecked = True) Then
            cb46.BackColor = Drawing.Color.Orange
        Else
            cb46.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 46).boxChecked = True) Then
            cb47.BackColor = Drawing.Color.Orange
        Else
            cb47.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 47).boxChecked = True) Then
            cb48.BackColor = Drawing.Color.Orange
        Else
            cb48.BackColor = Drawing.Color.LightGray
        End If
        ' From here the controls are spelled CB with capitals, except cb56. Visual Basic names are
        ' not case-sensitive, and MouseDown uses only the last two characters of each name, so the
        ' mixed case has no effect on the stop index.
        If (stopRank(activeManual, 48).boxChecked = True) Then
            CB49.BackColor = Drawing.Color.Orange
        Else
            CB49.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 49).boxChecked = True) Then
            CB50.BackColor = Drawing.Color.Orange
        Else
            CB50.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 50).boxChecked = True) Then
            CB51.BackColor = Drawing.Color.Orange
        Else
            CB51.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 51).boxChecked = True) Then
            CB52.BackColor = Drawing.Color.Orange
        Else
            CB52.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 52).boxChecked = True) Then
            CB53.BackColor = Drawing.Color.Orange
        Else
            CB53.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 53).boxChecked = True) Then
            CB54.BackColor = Drawing.Color.Orange
        Else
            CB54.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 54).boxChecked = True) Then
            CB55.BackColor = Drawing.Color.Orange
        Else
            CB55.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 55).boxChecked = True) Then
            cb56.BackColor = Drawing.Color.Orange
        Else
            cb56.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 56).boxChecked = True) Then
            CB57.BackColor = Drawing.Color.Orange
        Else
            CB57.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 57).boxChecked = True) Then
            CB58.BackColor = Drawing.Color.Orange
        Else
            CB58.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 58).boxChecked = True) Then
            CB59.BackColor = Drawing.Color.Orange
        Else
            CB59.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 59).boxChecked = True) Then
            CB60.BackColor = Drawing.Color.Orange
        Else
            CB60.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 60).boxChecked = True) Then
            CB61.BackColor = Drawing.Color.Orange
        Else
            CB61.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 61).boxChecked = True) Then
            CB62.BackColor = Drawing.Color.Orange
        Else
            CB62.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 62).boxChecked = True) Then
            CB63.BackColor = Drawing.Color.Orange
        Else
            CB63.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 63).boxChecked = True) Then
            CB64.BackColor = Drawing.Color.Orange
        Else
            CB64.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 64).boxChecked = True) Then
            CB65.BackColor = Drawing.Color.Orange
        Else
            CB65.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 65).boxChecked = True) Then
            CB66.BackColor = Drawing.Color.Orange
        Else
            CB66.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 66).boxChecked = True) Then
            CB67.BackColor = Drawing.Color.Orange
        Else
            CB67.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 67).boxChecked = True) Then
            CB68.BackColor = Drawing.Color.Orange
        Else
            CB68.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 68).boxChecked = True) Then
            CB69.BackColor = Drawing.Color.Orange
        Else
            CB69.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 69).boxChecked = True) Then
            CB70.BackColor = Drawing.Color.Orange
        Else
            CB70.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 70).boxChecked = True) Then
            CB71.BackColor = Drawing.Color.Orange
        Else
            CB71.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 71).boxChecked = True) Then
            CB72.BackColor = Drawing.Color.Orange
        Else
            CB72.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 72).boxChecked = True) Then
            CB73.BackColor = Drawing.Color.Orange
        Else
            CB73.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 73).boxChecked = True) Then
            CB74.BackColor = Drawing.Color.Orange
        Else
            CB74.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 74).boxChecked = True) Then
            CB75.BackColor = Drawing.Color.Orange
        Else
            CB75.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 75).boxChecked = True) Then
            CB76.BackColor = Drawing.Color.Orange
        Else
            CB76.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 76).boxChecked = True) Then
            CB77.BackColor = Drawing.Color.Orange
        Else
            CB77.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 77).boxChecked = True) Then
            CB78.BackColor = Drawing.Color.Orange
        Else
            CB78.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 78).boxChecked = True) Then
            CB79.BackColor = Drawing.Color.Orange
        Else
            CB79.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 79).boxChecked = True) Then
            CB80.BackColor = Drawing.Color.Orange
        Else
            CB80.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 80).boxChecked = True) Then
            CB81.BackColor = Drawing.Color.Orange
        Else
            CB81.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 81).boxChecked = True) Then
            CB82.BackColor = Drawing.Color.Orange
        Else
            CB82.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 82).boxChecked = True) Then
            CB83.BackColor = Drawing.Color.Orange
        Else
            CB83.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 83).boxChecked = True) Then
            CB84.BackColor = Drawing.Color.Orange
        Else
            CB84.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 84).boxChecked = True) Then
            CB85.BackColor = Drawing.Color.Orange
        Else
            CB85.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 85).boxChecked = True) Then
            CB86.BackColor = Drawing.Color.Orange
        Else
            CB86.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 86).boxChecked = True) Then
            CB87.BackColor = Drawing.Color.Orange
        Else
            CB87.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 87).boxChecked = True) Then
            CB88.BackColor = Drawing.Color.Orange
        Else
            CB88.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 88).boxChecked = True) Then
            CB89.BackColor = Drawing.Color.Orange
        Else
            CB89.BackColor = Drawing.Color.LightGray
        End If
        If (stopRank(activeManual, 89).boxChecked = True) Then
            CB90.BackColor = Drawing.Color.Orange
        Else
            CB90.BackColor = Drawing.Color.LightGray
        End If
    End Sub


    ''' <summary>
    ''' Fills the samples panel with the active manual's name, the active rank number, the three
    ''' release options and the tremulant model. It uses neither sender nor e, which lets
    ''' StopsButtons_MouseDown call it directly with Nothing arguments after changing activeRank.
    ''' </summary>
    Private Sub PanelSamples_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelSamples.Paint
        'updates the manual
        LabelActiveManual.Text = manual(activeManual).Name

        'Displays the name of the active rank

        LabelActiveRank.Text = activeRank.ToString

        ' Release settings belong to the rank, through Rank(activeRank), and not to the manual.
        ' The same rank therefore shows the same release folders whichever manual is active. A
        ' release counts as present only when its flag is exactly "Y". Any other value, including
        ' an empty string, clears the checkbox and blanks the folder label.
        If Rank(activeRank).withSeparateNormalRelease = "Y" Then
            CheckBoxNormalRelease.Checked = True
            LabelNormalReleaseFolder.Text = Rank(activeRank).NormalReleaseFolder
        Else
            CheckBoxNormalRelease.Checked = False
            LabelNormalReleaseFolder.Text = ""
        End If
        ' The medium release also has a duration. When the flag is not "Y", the duration box is
        ' cleared together with the folder, so no duration from a previously shown rank stays
        ' visible.
        If Rank(activeRank).withSeparateMediumRelease = "Y" Then
            CheckBoxMediumRelease.Checked = True
            LabelMediumReleaseFolder.Text = Rank(activeRank).mediumReleaseFolder
            ' mediumDuration is converted to text implicitly. The short release below works the
            ' same way with its own folder and duration.
            TextBoxMediumDuration.Text = Rank(activeRank).mediumDuration
        Else
            CheckBoxMediumRelease.Checked = False
            LabelMediumReleaseFolder.Text = ""
            TextBoxMediumDuration.Text = ""
        End If
        If Rank(activeRank).withSeparateShortRelease = "Y" Then
            CheckBoxShortRelease.Checked = True
            LabelShortReleaseFolder.Text = Rank(activeRank).shortReleaseFolder
            TextBoxShortDuration.Text = Rank(activeRank).shortDuration
        Else
            CheckBoxShortRelease.Checked = False
            LabelShortReleaseFolder.Text = ""
            TextBoxShortDuration.Text = ""
        End If
        ' The tremulant model comes from the stop on this manual, not from the rank. Models 0 to 5
        ' each check one radio button, and checking one button in a group unchecks the others. Any
        ' other value matches no Case, so the previously checked button stays selected.
        Select Case stopRank(activeManual, activeRank).tremulantModel
            Case 0
                RadioButtonNoTremulant.Checked = True
            Case 1
                RadioButtonTremFlute8.Checked = True
            Case 2
                RadioButtonTremGambe8.Checked = True
            Case 3
                RadioButtonTremTrumpet8.Checked = True
            Case 4
                RadioButtonTremSalicet4.Checked = True
            Case 5
                RadioButtonTremPiccolo2.Checked = True
        End Select
    End Sub


    ''' <summary>
    ''' Loads the stop-parameter editor from stopRank(activeManual, activeRank) through the With
    ''' block, together with rank-level data from Rank(activeRank) and the tremulant depth from
    ''' stopTremulantAmp. It is both the panel's Paint handler and a refresh routine that MouseDown
    ''' calls with Nothing arguments.
    ''' </summary>
    Private Sub PanelParamStop_Paint(ByVal sender As Object,
ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelParamStop.Paint

        With stopRank(activeManual, activeRank)

            'Displays the name of the active rank
            LabelEditedStop.Text = Rank(activeRank).rankName

            ' The label takes the active manual's color, so the edited stop is shown in the color
            ' of the manual it sits on.
            LabelEditedStop.BackColor = manual(activeManual).Color

            'writes the editboxes with the values of the active stop

            TextBoxDisplayedName.Text = (.displayedName)
            ' TrackBar.Value throws ArgumentOutOfRangeException when given a number outside
            ' Minimum..Maximum. The stored volume36 and volume96 must therefore stay within their
            ' track bars' ranges, or this repaint fails. Each label repeats the raw number beside
            ' its bar.
            TrackBarVolume36.Value = (.volume36)
            LabelBassVolume.Text = (.volume36)
            TrackBarVolume96.Value = (.volume96)
            LabelTreebleVolume.Text = (.volume96)
            ' The label text has the same form as in TrackBarTremulantDepth_Scroll. An amplitude
            ' of 5 shows as "Trem. Depth 5" from either place.
            LabelTremDepth.Text = "Trem. Depth " & stopTremulantAmp(activeManual, activeRank)
            ' The depth must lie within the track bar's range. Setting Value from code does not
            ' raise Scroll, so this line does not write the depth back into stopTremulantAmp.
            TrackBarTremulantDepth.Value = stopTremulantAmp(activeManual, activeRank)
            CheckBoxIsPercussive.Checked = Rank(activeRank).isPercussive

            ' NumericUpDown.Value also throws when given a number outside Minimum..Maximum, so the
            ' stored pipesLayout must fit NumericPipesLayout's range.
            NumericPipesLayout.Value = stopRank(activeManual, activeRank).pipesLayout

            TextBoxPitch36.Text = (.pitch36)
            TextBoxPitch96.Text = (.pitch96)
            TextBoxSampleSet.Text = Rank(activeRank).sampleSet

            ' These three checkboxes are also set in PanelSamples_Paint from the same "Y" flags.
            ' Because both handlers read the same fields, MouseDown's two refresh calls leave them
            ' in agreement. This handler sets only the checked state, not the folders.
            If Rank(activeRank).withSeparateNormalRelease = "Y" Then
                CheckBoxNormalRelease.Checked = True
            Else
                CheckBoxNormalRelease.Checked = False
            End If

            If Rank(activeRank).withSeparateMediumRelease = "Y" Then
                CheckBoxMediumRelease.Checked = True
            Else
                CheckBoxMediumRelease.Checked = False
            End If

            If Rank(activeRank).withSeparateShortRelease = "Y" Then
                CheckBoxShortRelease.Checked = True
            Else
                CheckBoxShortRelease.Checked = False
            End If

            ' Only these six transposition values select a radio button: -1200 for octave down, 0,
            ' 400, 700, 1000, and 1200 for octave up. Any other stored value leaves the earlier
            ' radio selection as it was.
            Select Case stopRank(activeManual, activeRank).transpo
                Case -1200
                    RadioButtonOctaveDown.Checked = True
                Case 0
                    RadioButtonTranspo0.Checked = True
                Case 400
                    RadioButtonTranspo3.Checked = True
                Case 700
                    RadioButtonTranspo5.Checked = True
                Case 1000
                    RadioButtonTranspo7.Checked = True
                Case 1200
                    RadioButtonOctaveUp.Checked = True
            End Select

            ' An enclosure number greater than zero means the stop is enclosed. Zero and negative
            ' numbers both count as not enclosed.
            If .enclosure > 0 Then

                'writes the Y-Label
                CheckBoxIsEnclosed.Checked = True
                ' The enclosure number appears as text in the label. For example, enclosure 2
                ' shows as "2".
                LabelEnclosure.Text = .enclosure
                ' The swell box model must lie within NumericSwellBox's range, and the control is
                ' enabled only while the stop is enclosed.
                NumericSwellBox.Value = stopRank(activeManual, activeRank).swellBoxModel
                NumericSwellBox.Enabled = True

            Else

                'Rank is not enclosed
                CheckBoxIsEnclosed.Checked = False
                LabelEnclosure.Text = ""
                ' The value is reset to 0 before the control is disabled, so a non-enclosed stop
                ' always shows 0. This needs 0 to be within the control's range.
                NumericSwellBox.Value = 0
                NumericSwellBox.Enabled = False

            End If


        End With
    End Sub

    ''' <summary>
    ''' Enables coupler checkboxes 22 to 24 only while the choir "Add" checkbox is checked. It reads
    ''' the checkbox, not manual(choir), so it follows whatever PanelConsole_Paint or the user last
    ''' set there.
    ''' </summary>
    Private Sub PanelCouplers_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelCouplers.Paint
        CheckBoxCoupler22.Enabled = CheckBox_Add_Choir.Checked
        CheckBoxCoupler23.Enabled = CheckBox_Add_Choir.Checked
        CheckBoxCoupler24.Enabled = CheckBox_Add_Choir.Checked
    End Sub


    Private Sub TextBoxFirstSample_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBoxLastSample_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBoxIncSample_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each time the text changes, it is replaced with patternName. The box therefore always shows
    ''' that field's value, and nothing typed here is stored in patternName by this handler.
    ''' </summary>
    Private Sub TextBoxPatternName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxPatternName.TextChanged
        TextBoxPatternName.Text = patternName
    End Sub

    Private Sub CheckBox_tremulant_CheckedChanged(sender As Object, e As EventArgs)

        'marks this pipe as tremulant affected
        stopRank(activeManual, activeRank).tremulantID = manual(activeManual).tremID
        LabelTremulant.Text = manual(activeManual).tremID.ToString
        'unmarks the current rank
        stopRank(activeManual, activeRank).tremulantID = 0
        LabelTremulant.Text = ""


    End Sub

    ''' <summary>
    ''' Handles a mouse press on all 90 stop buttons. A left click turns the stop on and a right
    ''' click turns it off, both for the active manual, and either click makes it the active rank.
    ''' Any other button skips both branches, so activeRank keeps its earlier value and only the
    ''' shared refresh at the end runs. sender.name and sender.backcolor are late-bound calls that
    ''' Option Strict Off allows.
    ''' </summary>
    Private Sub StopsButtons_MouseDown(ByVal sender As System.Object,
ByVal e As System.Windows.Forms.MouseEventArgs) Handles cb01.MouseDown,
cb05.MouseDown, cb04.MouseDown, cb03.MouseDown, cb02.MouseDown, cb06.MouseDown, cb48.MouseDown, cb47.MouseDown,
cb46.MouseDown, cb45.MouseDown, cb44.MouseDown, cb43.MouseDown, cb42.MouseDown, cb41.MouseDown, cb40.MouseDown,
cb39.MouseDown, cb38.MouseDown, cb37.MouseDown, cb36.MouseDown, cb35.MouseDown, cb34.MouseDown, cb33.MouseDown,
cb32.MouseDown, cb31.MouseDown, cb30.MouseDown, cb29.MouseDown, cb28.MouseDown, cb27.MouseDown, cb26.MouseDown,
cb25.MouseDown, cb24.MouseDown, cb23.MouseDown, cb22.MouseDown, cb21.MouseDown, cb20.MouseDown, cb19.MouseDown,
cb18.MouseDown, cb17.MouseDown, cb16.MouseDown, cb15.MouseDown, cb14.MouseDown, cb13.MouseDown, cb12.MouseDown,
cb11.MouseDown, cb10.MouseDown, cb09.MouseDown, cb08.MouseDown, cb07.MouseDown, CB53.MouseDown, CB52.MouseDown,
CB51.MouseDown, CB50.MouseDown, CB49.MouseDown, cb56.MouseDown, CB55.MouseDown, CB54.MouseDown, CB60.MouseDown,
CB59.MouseDown, CB58.MouseDown, CB57.MouseDown, CB70.MouseDown, CB69.MouseDown, CB68.MouseDown, CB67.MouseDown,
CB66.MouseDown, CB65.MouseDown, CB64.MouseDown, CB63.MouseDown, CB62.MouseDown, CB61.MouseDown, CB80.MouseDown,
CB79.MouseDown, CB78.MouseDown, CB77.MouseDown, CB76.MouseDown, CB75.MouseDown, CB74.MouseDown, CB73.MouseDown,
CB72.MouseDown, CB71.MouseDown, CB90.MouseDown, CB89.MouseDown, CB88.MouseDown, CB87.MouseDown, CB86.MouseDown,
CB85.MouseDown, CB84.MouseDown, CB83.MouseDown, CB82.MouseDown, CB81.MouseDown

        'these are the main click events for the stops

        Dim stopnum As Integer  'stopnum becomes the real stop number minus 1

        ' The stop index comes from the last two characters of the button name. For example,
        ' "cb01" gives 1 - 1 = 0 and "CB90" gives 90 - 1 = 89. Every stop button must keep a name
        ' ending in its two-digit number, and the cb/CB prefix case does not matter.
        stopnum = Val(Strings.Right(sender.name, 2)) - 1
        ' totalStopsCount rises only when the button was not already Orange. For example, a second
        ' left click on a stop that is already on leaves a count of 3 at 3 rather than making it
        ' 4.
        If e.Button = MouseButtons.Left Then
            If sender.backcolor <> Color.Orange Then totalStopsCount += 1
            ' marks this rank as on
            sender.backcolor = Color.Orange
            ' marks this rank as on
            stopRank(activeManual, stopnum).boxChecked = True

            ' A pipe preview plays only while soundOn is True, and StopButtons_MouseUp ends it
            ' when the button is released.
            If soundOn = True Then
                play_pipe(activeManual, stopnum)
            End If

            ' makes  this rank  to the active rank
            activeRank = stopnum
            ' On either click the percussive checkbox is loaded from the clicked stop's rank before
            ' the write-back further down. The value then passes through unchanged.
            CheckBoxIsPercussive.Checked = Rank(stopnum).isPercussive

        End If
        ' active stop is the last clicked
        If e.Button = MouseButtons.Right Then
            'active stop is the last clicked
            If sender.backcolor = Color.Orange Then totalStopsCount -= 1
            ' The count falls only when the button was Orange, so right-clicking a stop that is
            ' already off leaves the count unchanged. The button is then greyed and its boxChecked
            ' flag is cleared.
            sender.backcolor = Color.LightGray
            stopRank(activeManual, stopnum).boxChecked = False
            'here is the code that handles the right click on the mouse.
            '  our sender tells us which stop called the sub
            activeRank = stopnum
            ' It sets the active stop to be the one clicked on.
            CheckBoxIsPercussive.Checked = Rank(stopnum).isPercussive
        End If

        ' The integer count is put into the text box by implicit conversion.
        TextBoxNbTotalStops.Text = totalStopsCount
        ' This call comes after boxChecked and the count have been updated for the clicked stop.
        enclose_active_stops()
        ' This stores the checkbox state into the clicked stop, which both clicks made activeRank.
        stopRank(activeManual, stopnum).isPercu = CheckBoxIsPercussive.Checked
        ' NumericTruncation.Value must be within the control's range. The same is true of
        ' TrackBarReverb.Value below for the stored reverbTail, or the assignment throws.
        NumericTruncation.Value = stopRank(activeManual, activeRank).truncationMode

        'Here, we read MIDI settings
        TrackBarReverb.Value = stopRank(activeManual, activeRank).reverbTail

        'Displays the reverb current settings
        LabelReverb.Text = TrackBarReverb.Value & " (ms)"

        ' Calls the two Paint handlers directly, which works because neither uses its arguments.
        ' activeRank is set first, so both show the clicked stop. PanelRank is not repainted here,
        ' because the clicked button's color has already been set above.
        PanelParamStop_Paint(Nothing, Nothing)
        PanelSamples_Paint(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Runs on release of any stop button. My.Computer.Audio.Stop ends sound started in the
    ''' background through My.Computer.Audio. It is guarded by soundOn in the same way as the play
    ''' call in MouseDown.
    ''' </summary>
    Private Sub StopButtons_MouseUp(sender As Object, e As MouseEventArgs) Handles cb01.MouseUp,
cb05.MouseUp, cb04.MouseUp, cb03.MouseUp, cb02.MouseUp, cb06.MouseUp, cb48.MouseUp, cb47.MouseUp,
cb46.MouseUp, cb45.MouseUp, cb44.MouseUp, cb43.MouseUp, cb42.MouseUp, cb41.MouseUp, cb40.MouseUp,
cb39.MouseUp, cb38.MouseUp, cb37.MouseUp, cb36.MouseUp, cb35.MouseUp, cb34.MouseUp, cb33.MouseUp,
cb32.MouseUp, cb31.MouseUp, cb30.MouseUp, cb29.MouseUp, cb28.MouseUp, cb27.MouseUp, cb26.MouseUp,
cb25.MouseUp, cb24.MouseUp, cb23.MouseUp, cb22.MouseUp, cb21.MouseUp, cb20.MouseUp, cb19.MouseUp,
cb18.MouseUp, cb17.MouseUp, cb16.MouseUp, cb15.MouseUp, cb14.MouseUp, cb13.MouseUp, cb12.MouseUp,
cb11.MouseUp, cb10.MouseUp, cb09.MouseUp, cb08.MouseUp, cb07.MouseUp, CB53.MouseUp, CB52.MouseUp,
CB51.MouseUp, CB50.MouseUp, CB49.MouseUp, cb56.MouseUp, CB55.MouseUp, CB54.MouseUp, CB60.MouseUp,
CB59.MouseUp, CB58.MouseUp, CB57.MouseUp, CB70.MouseUp, CB69.MouseUp, CB68.MouseUp, CB67.MouseUp,
CB66.MouseUp, CB65.MouseUp, CB64.MouseUp, CB63.MouseUp, CB62.MouseUp, CB61.MouseUp, CB80.MouseUp,
CB79.MouseUp, CB78.MouseUp, CB77.MouseUp, CB76.MouseUp, CB75.MouseUp, CB74.MouseUp, CB73.MouseUp,
CB72.MouseUp, CB71.MouseUp, CB90.MouseUp, CB89.MouseUp, CB88.MouseUp, CB87.MouseUp, CB86.MouseUp,
CB85.MouseUp, CB84.MouseUp, CB83.MouseUp, CB82.MouseUp, CB81.MouseUp

        'Stops sound generation
        If soundOn = True Then
            My.Computer.Audio.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the user moves the slider, not when code sets Value. It stores the new depth
    ''' for the stop at activeManual and activeRank, and the label uses the same "Trem. Depth" form
    ''' that PanelParamStop_Paint uses.
    ''' </summary>
    Private Sub TrackBarTremulantDepth_Scroll(sender As Object, e As EventArgs) Handles TrackBarTremulantDepth.Scroll
        'Here, we write the new pressure amplitude of the tremulant for this stop
        LabelTremDepth.Text = "Trem. Depth " & TrackBarTremulantDepth.Value
        stopTremulantAmp(activeManual, activeRank) = TrackBarTremulantDepth.Value
    End Sub


End Class
